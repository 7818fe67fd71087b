CREATE PROCEDURE usp_Report_By_Sensor_with_Pivot_Datetime_shamsi
    @WMOCode nvarchar(10),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- As usp_Report_By_Sensor_with_Pivot_Datetime (one column per sensor, named by its alias), for a
    -- range given as Persian dates ('yyyy/MM/dd HH:mm:ss').
    DECLARE @From datetime
    DECLARE @To datetime
    -- Persian dates: their day count from 1379/10/12 (2001-01-01), by the 33-year rule.
    SET @From = DATEADD(second, DATEDIFF(second, CONVERT(datetime, '1900-01-01'), CONVERT(datetime, CONCAT('1900-01-01 ', ISNULL(NULLIF(SUBSTRING(@StartDateTime, 12, 8), ''), '00:00:00')))),
        DATEADD(day, (365 * (CAST(SUBSTRING(@StartDateTime, 1, 4) AS int) + 1595) + ((CAST(SUBSTRING(@StartDateTime, 1, 4) AS int) + 1595) / 33) * 8 + (((CAST(SUBSTRING(@StartDateTime, 1, 4) AS int) + 1595) % 33) + 3) / 4 + CAST(SUBSTRING(@StartDateTime, 9, 2) AS int) + CASE WHEN CAST(SUBSTRING(@StartDateTime, 6, 2) AS int) < 7 THEN (CAST(SUBSTRING(@StartDateTime, 6, 2) AS int) - 1) * 31 ELSE (CAST(SUBSTRING(@StartDateTime, 6, 2) AS int) - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01')))
    SET @To = DATEADD(second, DATEDIFF(second, CONVERT(datetime, '1900-01-01'), CONVERT(datetime, CONCAT('1900-01-01 ', ISNULL(NULLIF(SUBSTRING(@EndDateTime, 12, 8), ''), '00:00:00')))),
        DATEADD(day, (365 * (CAST(SUBSTRING(@EndDateTime, 1, 4) AS int) + 1595) + ((CAST(SUBSTRING(@EndDateTime, 1, 4) AS int) + 1595) / 33) * 8 + (((CAST(SUBSTRING(@EndDateTime, 1, 4) AS int) + 1595) % 33) + 3) / 4 + CAST(SUBSTRING(@EndDateTime, 9, 2) AS int) + CASE WHEN CAST(SUBSTRING(@EndDateTime, 6, 2) AS int) < 7 THEN (CAST(SUBSTRING(@EndDateTime, 6, 2) AS int) - 1) * 31 ELSE (CAST(SUBSTRING(@EndDateTime, 6, 2) AS int) - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01')))
    DECLARE @ID bigint
    DECLARE @Name nvarchar(50)
    DECLARE @Ids nvarchar(4000)
    DECLARE @Sql nvarchar(4000)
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
