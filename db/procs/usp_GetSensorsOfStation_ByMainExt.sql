CREATE PROCEDURE usp_GetSensorsOfStation_ByMainExt
    @WMOCode nvarchar(10),
    @Ext bit = 0
AS
BEGIN
    SELECT j.JoinSensorType_LoggerModuleID, j.ChannelName, j.SensorAliasName, j.SensorValue,
           j.LastValueUpdatedDateTime, m.LoggerModuleName, t.SensorTypeName, t.MeasurementUnit
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
    WHERE m.WMOCode = @WMOCode AND ISNULL(m.Ext_Module, 0) = @Ext
    ORDER BY j.JoinSensorType_LoggerModuleID
END
