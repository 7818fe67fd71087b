CREATE PROCEDURE usp_tblFRC_Pressure_1_2_3_NoQuality
    @WMOCode nvarchar(10),
    @SenAliasName nvarchar(50),
    @dt1 nvarchar(30),
    @dt2 nvarchar(30)
AS
BEGIN
    SELECT TOP 1 f.Value, f.FRCDateTime
    FROM tblFRC f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND j.SensorAliasName = @SenAliasName
      AND f.FRCDateTime >= CONVERT(datetime, @dt1) AND f.FRCDateTime <= CONVERT(datetime, @dt2)
    ORDER BY f.FRCDateTime DESC
END
