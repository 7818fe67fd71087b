CREATE PROCEDURE usp_IsAlarmExist
    @WMOCode bigint,
    @FK_UserID bigint,
    @FK_AlarmTypeID bigint,
    @FK_AlarmViaID bigint
AS
BEGIN
    SELECT AlarmDefinationID FROM tblAlarmDefinations
    WHERE WMOCode = @WMOCode AND Fk_UserID = @FK_UserID AND FK_AlarmTypeID = @FK_AlarmTypeID AND FK_AlarmViaID = @FK_AlarmViaID
END
