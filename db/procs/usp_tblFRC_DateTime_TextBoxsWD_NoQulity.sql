CREATE PROCEDURE usp_tblFRC_DateTime_TextBoxsWD_NoQulity
    @WMOCode nvarchar(10),
    @SenAliasName nvarchar(50),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    SELECT AVG(f.Value) AS avgval, MAX(f.Value) AS maxval, MIN(f.Value) AS minval
    FROM tblFRC f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND j.SensorAliasName = @SenAliasName
      AND f.FRCDateTime >= CONVERT(datetime, @StartDateTime) AND f.FRCDateTime <= CONVERT(datetime, @EndDateTime)
END
