CREATE PROCEDURE usp_tblAlarmDefinations_DeleteRow
    @AlarmDefinationID bigint
AS
BEGIN
    DELETE FROM tblAlarmQueue WHERE FK_AlarmDefinationID = @AlarmDefinationID
    DELETE FROM tblAlarmDefinations WHERE AlarmDefinationID = @AlarmDefinationID
END
