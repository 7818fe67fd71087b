CREATE PROCEDURE usp_ClearLoggerModulesByStationName
    @StationName nvarchar(100)
AS
BEGIN
    DELETE FROM tblJoinSensorType_LoggerModule
    WHERE FK_LoggerModuleID IN (SELECT m.LoggerModuleID FROM tblLoggerModules m INNER JOIN tblStations s ON s.WMOCODE = m.WMOCode WHERE s.StationName = @StationName)
    DELETE FROM tblLoggerModules
    WHERE WMOCode IN (SELECT WMOCODE FROM tblStations WHERE StationName = @StationName)
END
