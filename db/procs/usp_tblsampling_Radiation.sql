CREATE PROCEDURE usp_tblsampling_Radiation
    @WMOCode nvarchar(10),
    @StartDateTime datetime,
    @EndDateTime datetime
AS
BEGIN
    SELECT s.SampleDateTime, s.Value
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND j.SensorAliasName = 'Radiation'
      AND s.SampleDateTime >= @StartDateTime AND s.SampleDateTime <= @EndDateTime
    ORDER BY s.SampleDateTime
END
