CREATE PROCEDURE usp_tblSampling_WindSpeedMax_template
    @WMOCode nvarchar(10),
    @startDateTime datetime,
    @endDateTime datetime
AS
BEGIN
    -- The strongest wind sampled in the range: the Wind Speed and Wind Direction values at the time of
    -- the highest speed, with that time.
    DECLARE @at datetime
    SELECT TOP 1 @at = f.SampleDateTime
    FROM tblSamplings f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND j.SensorAliasName = 'Wind Speed'
      AND f.SampleDateTime >= @startDateTime AND f.SampleDateTime <= @endDateTime
    ORDER BY f.Value DESC
    SELECT j.SensorAliasName, f.Value, f.SampleDateTime AS datetimemax
    FROM tblSamplings f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND DATEDIFF(second, f.SampleDateTime, @at) = 0
      AND (j.SensorAliasName = 'Wind Speed' OR j.SensorAliasName = 'Wind Direction')
END
