CREATE PROCEDURE usp_tblSamplings_DateTime_TextBoxswd
    @WMOCode nvarchar(10),
    @SenAliasName nvarchar(50),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- Total, mean and extremes of one sensor's samples in the range (all null when it has none).
    SELECT SUM(s.Value) AS Totalval, AVG(s.Value) AS avgval, MAX(s.Value) AS maxval, MIN(s.Value) AS minval
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND j.SensorAliasName = @SenAliasName
      AND s.SampleDateTime >= CONVERT(datetime, @StartDateTime) AND s.SampleDateTime <= CONVERT(datetime, @EndDateTime)
END
