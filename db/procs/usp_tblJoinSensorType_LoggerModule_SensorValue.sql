CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_SensorValue
    @SenName nvarchar(50),
    @wmocode nvarchar(10) = NULL
AS
BEGIN
    SELECT j.SensorValue, j.LastValueUpdatedDateTime
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE j.SensorAliasName = @SenName AND (@wmocode IS NULL OR m.WMOCode = @wmocode)
END
