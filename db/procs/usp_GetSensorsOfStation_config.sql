CREATE PROCEDURE usp_GetSensorsOfStation_config
    @WMOCode nvarchar(10),
    @monthNum int
AS
BEGIN
    SELECT j.JoinSensorType_LoggerModuleID, j.FK_LoggerModuleID, j.FK_SensorTypeID, j.ChannelName, j.SensorAliasName,
           j.SensorValue, j.SensorLocalMinValue, j.SensorLocalMaxValue, mm.MonthlySensorMin, mm.MonthlySensorMax,
           j.IsSendingAlarm, j.LastValueUpdatedDateTime, ISNULL(j.ValueQuality, 0) AS ValueQuality,
           m.LoggerModuleName, t.SensorTypeName, t.MeasurementUnit
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
    LEFT JOIN tblMonthlySensorMinMax mm ON mm.SensorAliasName = j.SensorAliasName AND mm.MonthNum = @monthNum AND mm.WMOCode = m.WMOCode
    WHERE m.WMOCode = @WMOCode
    ORDER BY j.JoinSensorType_LoggerModuleID
END
