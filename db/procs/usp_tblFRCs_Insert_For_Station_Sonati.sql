CREATE PROCEDURE usp_tblFRCs_Insert_For_Station_Sonati
    @WMOCode bigint,
    @FRCDateTime datetime,
    @Value float,
    @SensorAliasName nvarchar(50)
AS
BEGIN
    -- A value entered by hand on a traditional station, stored as a reading of the sensor of that name.
    INSERT INTO tblFRC (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, MonthNum, FRCDateTime)
    SELECT @WMOCode, j.JoinSensorType_LoggerModuleID, @Value, DATEPART(month, @FRCDateTime), @FRCDateTime
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE j.SensorAliasName = @SensorAliasName AND m.WMOCode = @WMOCode
END
