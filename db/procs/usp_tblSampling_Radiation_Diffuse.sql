CREATE PROCEDURE usp_tblSampling_Radiation_Diffuse
    @WMOCode nvarchar(10),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- The Radiation and Diffused samples side by side, one row per sample time.
    SELECT s.SampleDateTime,
           MAX(CASE WHEN j.SensorAliasName = 'Radiation' THEN s.Value END) AS Radiation,
           MAX(CASE WHEN j.SensorAliasName = 'Diffused' THEN s.Value END) AS Diffused
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND (j.SensorAliasName = 'Radiation' OR j.SensorAliasName = 'Diffused')
      AND s.SampleDateTime >= CONVERT(datetime, @StartDateTime) AND s.SampleDateTime <= CONVERT(datetime, @EndDateTime)
    GROUP BY s.SampleDateTime
    ORDER BY s.SampleDateTime
END
