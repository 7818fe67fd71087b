CREATE PROCEDURE usp_DoesStationHaveSensor
    @WMOCODE nvarchar(10),
    @SensorAliasName nvarchar(50)
AS
BEGIN
    SELECT TOP 1 j.JoinSensorType_LoggerModuleID
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE m.WMOCode = @WMOCODE AND j.SensorAliasName = @SensorAliasName
END
