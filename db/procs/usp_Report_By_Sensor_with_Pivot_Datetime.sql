CREATE PROCEDURE usp_Report_By_Sensor_with_Pivot_Datetime
    @WMOCode nvarchar(10),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- One row per sample time; column S<n> holds the n-th sensor that is not virtual, in the order
    -- of usp_GetKnownSensorsOfStation_WithoutMajazi.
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
    WHERE s.WMOCode = @WMOCode AND s.SampleDateTime >= CONVERT(datetime, @StartDateTime) AND s.SampleDateTime <= CONVERT(datetime, @EndDateTime)
    GROUP BY s.SampleDateTime
    ORDER BY s.SampleDateTime
END
