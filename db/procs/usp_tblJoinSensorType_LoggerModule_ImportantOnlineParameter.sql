CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_ImportantOnlineParameter
    @WMOCode nvarchar(10),
    @SenName nvarchar(50)
AS
BEGIN
    -- The present value of one of the station's important sensors, by alias.
    SELECT j.SensorAliasName, j.SensorValue, j.LastValueUpdatedDateTime
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE m.WMOCode = @WMOCode AND j.SensorAliasName = @SenName
END
