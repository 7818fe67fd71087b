CREATE PROCEDURE usp_tblSamplings_Synch_With_DCS
    @SampleID bigint,
    @WMOCode bigint
AS
BEGIN
    SELECT s.SamplingID, s.Fk_JoinSensorType_LoggerModuleID, j.SensorAliasName, s.Value, s.SampleDateTime
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND s.SamplingID > @SampleID
    ORDER BY s.SamplingID
END
