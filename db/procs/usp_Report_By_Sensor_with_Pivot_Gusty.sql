CREATE PROCEDURE usp_Report_By_Sensor_with_Pivot_Gusty
    @WMOCode nvarchar(10),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    SELECT s.SampleDateTime AS DateTimes, d.Value AS [Wind Direction], s.Value AS [Wind Speed]
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule js ON js.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    LEFT JOIN tblSamplings d ON d.WMOCode = s.WMOCode AND d.SampleDateTime = s.SampleDateTime
        AND d.Fk_JoinSensorType_LoggerModuleID IN (SELECT jd.JoinSensorType_LoggerModuleID FROM tblJoinSensorType_LoggerModule jd WHERE jd.SensorAliasName = 'Wind Direction')
    WHERE s.WMOCode = @WMOCode AND js.SensorAliasName = 'Wind Speed'
      AND s.SampleDateTime >= CONVERT(datetime, @StartDateTime) AND s.SampleDateTime <= CONVERT(datetime, @EndDateTime)
    ORDER BY s.SampleDateTime
END
