CREATE PROCEDURE usp_tblSamplings_Rain_Sum
    @WMOCode nvarchar(10),
    @SenAliasName nvarchar(50),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- The rise of an accumulating rain counter within the range (null when it has no samples).
    SELECT MAX(s.Value) - MIN(s.Value) AS val
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND j.SensorAliasName = @SenAliasName
      AND s.SampleDateTime >= CONVERT(datetime, @StartDateTime) AND s.SampleDateTime <= CONVERT(datetime, @EndDateTime)
END
