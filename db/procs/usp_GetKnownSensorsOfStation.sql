CREATE PROCEDURE usp_GetKnownSensorsOfStation
    @WMOCode nvarchar(10)
AS
BEGIN
    SELECT j.JoinSensorType_LoggerModuleID, j.FK_LoggerModuleID, j.ChannelName, j.SensorAliasName, j.SensorValue,
           j.SensorLocalMinValue, j.SensorLocalMaxValue, j.LastValueUpdatedDateTime, m.WMOCode, m.LoggerModuleName
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE m.WMOCode = @WMOCode AND j.SensorAliasName IS NOT NULL AND j.SensorAliasName <> 'NA'
    ORDER BY j.LastValueUpdatedDateTime DESC
END
