CREATE PROCEDURE usp_tblRunwayParameters_WindSpeedMax
    @WMOCode nvarchar(10),
    @startDateTime datetime,
    @endDateTime datetime,
    @RunwayParamName nvarchar(50)
AS
BEGIN
    -- One row per runway of the station that has the parameter: the maximum of its sensor's
    -- samples in the range.
    SELECT r.RunwayID, p.RunwayParamName, MAX(s.Value) AS maxval
    FROM tblRunways r
    INNER JOIN tblRunwayParameters p ON p.FK_RunwayID = r.RunwayID AND p.RunwayParamName = @RunwayParamName
    LEFT JOIN tblJoinSensorType_LoggerModule j ON j.SensorAliasName = p.RunwayParamName
    LEFT JOIN tblSamplings s ON s.Fk_JoinSensorType_LoggerModuleID = j.JoinSensorType_LoggerModuleID AND s.WMOCode = r.WMOCode
        AND s.SampleDateTime >= @startDateTime AND s.SampleDateTime <= @endDateTime
    WHERE r.WMOCode = @WMOCode
    GROUP BY r.RunwayID, p.RunwayParamName
    ORDER BY r.RunwayID
END
