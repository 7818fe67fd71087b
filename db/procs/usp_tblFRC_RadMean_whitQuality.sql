CREATE PROCEDURE usp_tblFRC_RadMean_whitQuality
    @WMOCode nvarchar(10),
    @SenAliasName nvarchar(50),
    @StartDateTime nvarchar(30),
    @EndDateTime nvarchar(30)
AS
BEGIN
    -- One sensor's FRC values in the range (for the mean of directions), leaving out values
    -- outside the sensor's limits for the month where limits are set.
    SELECT f.Value, f.FRCDateTime
    FROM tblFRC f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    LEFT JOIN tblMonthlySensorMinMax mm ON mm.SensorAliasName = j.SensorAliasName AND mm.WMOCode = f.WMOCode
        AND mm.MonthNum = DATEPART(month, f.FRCDateTime)
    WHERE f.WMOCode = @WMOCode AND j.SensorAliasName = @SenAliasName
      AND f.FRCDateTime >= CONVERT(datetime, @StartDateTime) AND f.FRCDateTime <= CONVERT(datetime, @EndDateTime)
      AND (mm.MonthlySensorMin IS NULL OR f.Value >= mm.MonthlySensorMin)
      AND (mm.MonthlySensorMax IS NULL OR f.Value <= mm.MonthlySensorMax)
    ORDER BY f.FRCDateTime
END
