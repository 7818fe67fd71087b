CREATE PROCEDURE usp_tblSamplings_Pressure_1_2_3
    @WMOCode nvarchar(10),
    @SenAliasName nvarchar(50),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- The latest sample of the sensor within the range.
    SELECT TOP 1 s.Value, s.SampleDateTime
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND j.SensorAliasName = @SenAliasName
      AND s.SampleDateTime >= CONVERT(datetime, @StartDateTime) AND s.SampleDateTime <= CONVERT(datetime, @EndDateTime)
    ORDER BY s.SampleDateTime DESC
END
