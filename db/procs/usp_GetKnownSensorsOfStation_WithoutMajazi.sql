CREATE PROCEDURE usp_GetKnownSensorsOfStation_WithoutMajazi
    @WMOCode nvarchar(10),
    @MonthNum int = NULL
AS
BEGIN
    SELECT j.JoinSensorType_LoggerModuleID, j.SensorAliasName, t.SensorTypeName, t.MeasurementUnit
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
    WHERE m.WMOCode = @WMOCode AND ISNULL(t.SensorTypeName, '') <> 'VIRTUAL'
    ORDER BY j.JoinSensorType_LoggerModuleID
END
