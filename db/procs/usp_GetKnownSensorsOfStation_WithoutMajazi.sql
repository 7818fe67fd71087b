CREATE PROCEDURE usp_GetKnownSensorsOfStation_WithoutMajazi
    @WMOCode nvarchar(10),
    @MonthNum int = NULL
AS
BEGIN
    SELECT j.JoinSensorType_LoggerModuleID, j.SensorAliasName, t.SensorTypeName, t.MeasurementUnit,
           m.LoggerModuleName, j.ChannelName, j.SensorValue, j.LastValueUpdatedDateTime, mm.MonthlySensorMin, mm.MonthlySensorMax
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
    LEFT JOIN tblMonthlySensorMinMax mm ON mm.SensorAliasName = j.SensorAliasName AND mm.MonthNum = @MonthNum AND mm.WMOCode = m.WMOCode
    WHERE m.WMOCode = @WMOCode AND (t.SensorTypeName IS NULL OR t.SensorTypeName <> 'VIRTUAL')
    ORDER BY j.JoinSensorType_LoggerModuleID
END
