CREATE PROCEDURE usp_tblSamplings_Insert_For_Station_Sonati
    @WMOCode bigint,
    @SampleDateTime datetime,
    @Value float,
    @SensorAliasName nvarchar(50)
AS
BEGIN
    -- A value entered by hand on a traditional station, stored as a reading of the sensor of that name.
    INSERT INTO tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, MonthNum, SampleDateTime)
    SELECT @WMOCode, j.JoinSensorType_LoggerModuleID, @Value, DATEPART(month, @SampleDateTime), @SampleDateTime
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE j.SensorAliasName = @SensorAliasName AND m.WMOCode = @WMOCode
END
