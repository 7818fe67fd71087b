CREATE PROCEDURE usp_tblSamplings_Lambrecht_WaterLevel
    @sampleDate datetime
AS
BEGIN
    -- The Water Level reading at the time given, or the last one before it.
    SELECT TOP 1 s.Value, s.SampleDateTime
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE j.SensorAliasName = 'Water Level' AND s.SampleDateTime <= @sampleDate
    ORDER BY s.SampleDateTime DESC
END
