CREATE PROCEDURE usp_tbljoinSensorType_loggerModule_IsExistSensor
    @aliasname nvarchar(50),
    @wmocode nvarchar(10)
AS
BEGIN
    -- No row (a null scalar) means the station has no such sensor.
    SELECT j.JoinSensorType_LoggerModuleID
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE j.SensorAliasName = @aliasname AND m.WMOCode = @wmocode
END
