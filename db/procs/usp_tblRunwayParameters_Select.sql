CREATE PROCEDURE usp_tblRunwayParameters_Select
    @runwayId bigint
AS
BEGIN
    -- Each parameter of the runway with the latest value of its sensor (else its stored value).
    SELECT p.RunwayParameterID, p.RunwayParamName, ISNULL(MAX(j.SensorValue), MAX(p.Value)) AS Value
    FROM tblRunwayParameters p
    INNER JOIN tblRunways r ON r.RunwayID = p.FK_RunwayID
    LEFT JOIN tblLoggerModules m ON m.WMOCode = r.WMOCode
    LEFT JOIN tblJoinSensorType_LoggerModule j ON j.FK_LoggerModuleID = m.LoggerModuleID AND j.SensorAliasName = p.RunwayParamName
    WHERE p.FK_RunwayID = @runwayId
    GROUP BY p.RunwayParameterID, p.RunwayParamName
    ORDER BY p.RunwayParameterID
END
