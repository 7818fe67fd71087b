CREATE PROCEDURE usp_GetKnownSensorsOfStation_WithMinMax
    @WMOCode nvarchar(10),
    @MonthNum int
AS
BEGIN
    -- Each sensor with the limits set for it in tblMonthlySensorMinMax for the month given.
    SELECT j.JoinSensorType_LoggerModuleID, m.LoggerModuleName, j.ChannelName, j.SensorAliasName, j.SensorValue,
           mm.MonthlySensorMin, mm.MonthlySensorMax, j.LastValueUpdatedDateTime, t.SensorTypeName, t.MeasurementUnit
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
    LEFT JOIN tblMonthlySensorMinMax mm ON mm.SensorAliasName = j.SensorAliasName AND mm.MonthNum = @MonthNum AND mm.WMOCode = m.WMOCode
    WHERE m.WMOCode = @WMOCode AND j.SensorAliasName IS NOT NULL AND j.SensorAliasName <> 'NA'
    ORDER BY j.JoinSensorType_LoggerModuleID
END
