CREATE PROCEDURE usp_Report_By_Sensor_with_Pivot_Datetime
    @WMOCode nvarchar(10),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- One row per sample time (DateTimes) and one column per sensor that is not virtual, named by
    -- its alias, in the order of usp_GetKnownSensorsOfStation_WithoutMajazi.
    DECLARE @From datetime
    DECLARE @To datetime
    DECLARE @ID bigint
    DECLARE @Name nvarchar(50)
    DECLARE @Ids nvarchar(4000)
    DECLARE @Sql nvarchar(4000)
    SET @From = CONVERT(datetime, @StartDateTime)
    SET @To = CONVERT(datetime, @EndDateTime)
    SET @ID = 0
    SET @Ids = '0'
    SET @Sql = 'SELECT s.SampleDateTime AS DateTimes'
    WHILE EXISTS (SELECT j.JoinSensorType_LoggerModuleID FROM tblJoinSensorType_LoggerModule j
                  INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
                  LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
                  WHERE m.WMOCode = @WMOCode AND ISNULL(t.SensorTypeName, '') <> 'VIRTUAL' AND j.JoinSensorType_LoggerModuleID > @ID)
    BEGIN
        SELECT TOP 1 @ID = j.JoinSensorType_LoggerModuleID, @Name = j.SensorAliasName
        FROM tblJoinSensorType_LoggerModule j
        INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
        LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
        WHERE m.WMOCode = @WMOCode AND ISNULL(t.SensorTypeName, '') <> 'VIRTUAL' AND j.JoinSensorType_LoggerModuleID > @ID
        ORDER BY j.JoinSensorType_LoggerModuleID
        SET @Ids = CONCAT(@Ids, ', ', @ID)
        SET @Sql = CONCAT(@Sql, ', MAX(CASE WHEN s.Fk_JoinSensorType_LoggerModuleID = ', @ID, ' THEN s.Value END) AS [', @Name, ']')
    END
    SET @Sql = CONCAT(@Sql, ' FROM tblSamplings s WHERE s.WMOCode = @WMOCode AND s.Fk_JoinSensorType_LoggerModuleID IN (', @Ids,
        ') AND s.SampleDateTime >= @From AND s.SampleDateTime <= @To GROUP BY s.SampleDateTime ORDER BY s.SampleDateTime')
    EXEC sp_executesql @Sql, N'@WMOCode nvarchar(10), @From datetime, @To datetime', @WMOCode, @From, @To
END
