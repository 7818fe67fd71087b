CREATE PROCEDURE usp_Report_By_Sensor_with_Pivot_Datetime_shamsi
    @WMOCode nvarchar(10),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- As usp_Report_By_Sensor_with_Pivot_Datetime, for a range given as Persian dates
    -- ('yyyy/MM/dd HH:mm:ss').
    DECLARE @From datetime
    DECLARE @To datetime
    -- Persian dates: their day count from 1379/10/12 (2001-01-01), by the 33-year rule.
    SET @From = DATEADD(second, DATEDIFF(second, '00:00:00', CONVERT(datetime, CONCAT('1900-01-01 ', ISNULL(NULLIF(SUBSTRING(@StartDateTime, 12, 8), ''), '00:00:00')))),
        DATEADD(day, (365 * (CAST(SUBSTRING(@StartDateTime, 1, 4) AS int) + 1595) + ((CAST(SUBSTRING(@StartDateTime, 1, 4) AS int) + 1595) / 33) * 8 + (((CAST(SUBSTRING(@StartDateTime, 1, 4) AS int) + 1595) % 33) + 3) / 4 + CAST(SUBSTRING(@StartDateTime, 9, 2) AS int) + CASE WHEN CAST(SUBSTRING(@StartDateTime, 6, 2) AS int) < 7 THEN (CAST(SUBSTRING(@StartDateTime, 6, 2) AS int) - 1) * 31 ELSE (CAST(SUBSTRING(@StartDateTime, 6, 2) AS int) - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01')))
    SET @To = DATEADD(second, DATEDIFF(second, '00:00:00', CONVERT(datetime, CONCAT('1900-01-01 ', ISNULL(NULLIF(SUBSTRING(@EndDateTime, 12, 8), ''), '00:00:00')))),
        DATEADD(day, (365 * (CAST(SUBSTRING(@EndDateTime, 1, 4) AS int) + 1595) + ((CAST(SUBSTRING(@EndDateTime, 1, 4) AS int) + 1595) / 33) * 8 + (((CAST(SUBSTRING(@EndDateTime, 1, 4) AS int) + 1595) % 33) + 3) / 4 + CAST(SUBSTRING(@EndDateTime, 9, 2) AS int) + CASE WHEN CAST(SUBSTRING(@EndDateTime, 6, 2) AS int) < 7 THEN (CAST(SUBSTRING(@EndDateTime, 6, 2) AS int) - 1) * 31 ELSE (CAST(SUBSTRING(@EndDateTime, 6, 2) AS int) - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01')))
    SELECT s.SampleDateTime AS DateTimes,
           MAX(CASE WHEN r.Slot = 1 THEN s.Value END) AS S1,
           MAX(CASE WHEN r.Slot = 2 THEN s.Value END) AS S2,
           MAX(CASE WHEN r.Slot = 3 THEN s.Value END) AS S3,
           MAX(CASE WHEN r.Slot = 4 THEN s.Value END) AS S4,
           MAX(CASE WHEN r.Slot = 5 THEN s.Value END) AS S5,
           MAX(CASE WHEN r.Slot = 6 THEN s.Value END) AS S6,
           MAX(CASE WHEN r.Slot = 7 THEN s.Value END) AS S7,
           MAX(CASE WHEN r.Slot = 8 THEN s.Value END) AS S8,
           MAX(CASE WHEN r.Slot = 9 THEN s.Value END) AS S9,
           MAX(CASE WHEN r.Slot = 10 THEN s.Value END) AS S10,
           MAX(CASE WHEN r.Slot = 11 THEN s.Value END) AS S11,
           MAX(CASE WHEN r.Slot = 12 THEN s.Value END) AS S12,
           MAX(CASE WHEN r.Slot = 13 THEN s.Value END) AS S13,
           MAX(CASE WHEN r.Slot = 14 THEN s.Value END) AS S14,
           MAX(CASE WHEN r.Slot = 15 THEN s.Value END) AS S15,
           MAX(CASE WHEN r.Slot = 16 THEN s.Value END) AS S16,
           MAX(CASE WHEN r.Slot = 17 THEN s.Value END) AS S17,
           MAX(CASE WHEN r.Slot = 18 THEN s.Value END) AS S18,
           MAX(CASE WHEN r.Slot = 19 THEN s.Value END) AS S19,
           MAX(CASE WHEN r.Slot = 20 THEN s.Value END) AS S20,
           MAX(CASE WHEN r.Slot = 21 THEN s.Value END) AS S21,
           MAX(CASE WHEN r.Slot = 22 THEN s.Value END) AS S22,
           MAX(CASE WHEN r.Slot = 23 THEN s.Value END) AS S23,
           MAX(CASE WHEN r.Slot = 24 THEN s.Value END) AS S24,
           MAX(CASE WHEN r.Slot = 25 THEN s.Value END) AS S25,
           MAX(CASE WHEN r.Slot = 26 THEN s.Value END) AS S26,
           MAX(CASE WHEN r.Slot = 27 THEN s.Value END) AS S27,
           MAX(CASE WHEN r.Slot = 28 THEN s.Value END) AS S28,
           MAX(CASE WHEN r.Slot = 29 THEN s.Value END) AS S29,
           MAX(CASE WHEN r.Slot = 30 THEN s.Value END) AS S30,
           MAX(CASE WHEN r.Slot = 31 THEN s.Value END) AS S31,
           MAX(CASE WHEN r.Slot = 32 THEN s.Value END) AS S32,
           MAX(CASE WHEN r.Slot = 33 THEN s.Value END) AS S33,
           MAX(CASE WHEN r.Slot = 34 THEN s.Value END) AS S34,
           MAX(CASE WHEN r.Slot = 35 THEN s.Value END) AS S35,
           MAX(CASE WHEN r.Slot = 36 THEN s.Value END) AS S36,
           MAX(CASE WHEN r.Slot = 37 THEN s.Value END) AS S37,
           MAX(CASE WHEN r.Slot = 38 THEN s.Value END) AS S38,
           MAX(CASE WHEN r.Slot = 39 THEN s.Value END) AS S39,
           MAX(CASE WHEN r.Slot = 40 THEN s.Value END) AS S40
    FROM tblSamplings s
    INNER JOIN (SELECT j.JoinSensorType_LoggerModuleID AS ID, COUNT(k.JoinSensorType_LoggerModuleID) AS Slot
                FROM tblJoinSensorType_LoggerModule j
                INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
                LEFT JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
                INNER JOIN tblJoinSensorType_LoggerModule k ON k.JoinSensorType_LoggerModuleID <= j.JoinSensorType_LoggerModuleID
                INNER JOIN tblLoggerModules km ON km.LoggerModuleID = k.FK_LoggerModuleID
                LEFT JOIN tblSensorTypes kt ON kt.SensorTypeID = k.FK_SensorTypeID
                WHERE m.WMOCode = @WMOCode AND km.WMOCode = @WMOCode
                  AND ISNULL(t.SensorTypeName, '') <> 'VIRTUAL' AND ISNULL(kt.SensorTypeName, '') <> 'VIRTUAL'
                GROUP BY j.JoinSensorType_LoggerModuleID) r ON r.ID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND s.SampleDateTime >= @From AND s.SampleDateTime <= @To
    GROUP BY s.SampleDateTime
    ORDER BY s.SampleDateTime
END
