CREATE PROCEDURE usp_GetKnownSensorsOfStation__WithOutNA
    @WMOCode nvarchar(10)
AS
BEGIN
    SELECT j.JoinSensorType_LoggerModuleID, j.FK_LoggerModuleID, j.ChannelName, j.SensorAliasName, j.SensorValue,
           j.LastValueUpdatedDateTime, t.SensorTypeName, t.MeasurementUnit
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
    WHERE m.WMOCode = @WMOCode AND j.SensorAliasName IS NOT NULL AND j.SensorAliasName <> 'NA' AND j.SensorAliasName <> ''
    ORDER BY j.JoinSensorType_LoggerModuleID
END
