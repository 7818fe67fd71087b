CREATE PROCEDURE usp_tblFRC_GetMinTemp_Nouality
    @WMOCode nvarchar(10),
    @FRCDate nvarchar(30)
AS
BEGIN
    -- The day's min air temperature from the FRC values of the day given.
    SELECT MIN(f.Value) AS mintemp
    FROM tblFRC f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND j.SensorAliasName = 'Air Temperature'
      AND f.FRCDateTime >= CONVERT(date, CONVERT(datetime, @FRCDate))
      AND f.FRCDateTime < DATEADD(day, 1, CONVERT(date, CONVERT(datetime, @FRCDate)))
END
