CREATE PROCEDURE usp_tblAlarmQueue_Insert
    @DateInsert datetime,
    @FK_AlarmDefinationID bigint,
    @AlarmStatus int,
    @AlarmContent nvarchar(max),
    @trycounter int
AS
BEGIN
    INSERT INTO tblAlarmQueue (FK_AlarmDefinationID, DateInsert, AlarmStatus, AlarmContent, trycounter)
    VALUES (@FK_AlarmDefinationID, @DateInsert, @AlarmStatus, @AlarmContent, @trycounter)
END
