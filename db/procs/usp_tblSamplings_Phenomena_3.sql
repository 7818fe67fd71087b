CREATE PROCEDURE usp_tblSamplings_Phenomena_3
    @WMOCode nvarchar(10)
AS
BEGIN
    -- The present-weather codes of the last 3 hours, newest first.
    SELECT s.SampleDateTime, s.Value
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND j.SensorAliasName = 'PresentWeather'
      AND s.SampleDateTime >= DATEADD(hour, -3, GETDATE())
    ORDER BY s.SampleDateTime DESC
END
