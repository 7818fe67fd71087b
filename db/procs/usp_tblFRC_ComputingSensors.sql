CREATE PROCEDURE usp_tblFRC_ComputingSensors
    @WMOCode nvarchar(10),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30),
    @aliasname nvarchar(50)
AS
BEGIN
    SELECT TOP 1 f.Value, f.FRCDateTime
    FROM tblFRC f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND j.SensorAliasName = @aliasname
      AND f.FRCDateTime >= CONVERT(datetime, @StartDateTime) AND f.FRCDateTime <= CONVERT(datetime, @EndDateTime)
    ORDER BY f.FRCDateTime
END
