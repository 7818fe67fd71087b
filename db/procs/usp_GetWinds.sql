CREATE PROCEDURE usp_GetWinds
    @WMOCode nvarchar(10),
    @SenName nvarchar(50)
AS
BEGIN
    -- The present value of the station's sensor of that alias (Wind Speed, Wind Direction).
    SELECT TOP 1 j.SensorValue
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE m.WMOCode = @WMOCode AND j.SensorAliasName = @SenName
END
