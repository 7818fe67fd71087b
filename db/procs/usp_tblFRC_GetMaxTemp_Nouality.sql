CREATE PROCEDURE usp_tblFRC_GetMaxTemp_Nouality
    @WMOCode nvarchar(10),
    @FRCDate nvarchar(30)
AS
BEGIN
    -- The day's max air temperature from the FRC values of the day given.
    SELECT MAX(f.Value) AS maxtemp
    FROM tblFRC f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND j.SensorAliasName = 'Air Temperature'
      AND f.FRCDateTime >= CONVERT(date, CONVERT(datetime, @FRCDate))
      AND f.FRCDateTime < DATEADD(day, 1, CONVERT(date, CONVERT(datetime, @FRCDate)))
END
