CREATE PROCEDURE usp_tblSampling_WindSpeedMax
    @WMOCode nvarchar(10),
    @DateTime nvarchar(30) = NULL,
    @SampleDateTime datetime = NULL
AS
BEGIN
    -- The strongest wind of the day that starts at @DateTime (010 names it @SampleDateTime):
    -- the Wind Speed and Wind Direction values at the time of the highest speed.
    DECLARE @from datetime
    DECLARE @at datetime
    SET @from = ISNULL(CONVERT(datetime, @DateTime), @SampleDateTime)
    SELECT TOP 1 @at = f.SampleDateTime
    FROM tblSamplings f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND j.SensorAliasName = 'Wind Speed'
      AND f.SampleDateTime >= @from AND f.SampleDateTime < DATEADD(day, 1, @from)
    ORDER BY f.Value DESC
    SELECT j.SensorAliasName, f.Value, f.SampleDateTime
    FROM tblSamplings f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    WHERE f.WMOCode = @WMOCode AND DATEDIFF(second, f.SampleDateTime, @at) = 0 AND (j.SensorAliasName = 'Wind Speed' OR j.SensorAliasName = 'Wind Direction')
END
