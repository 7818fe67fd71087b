CREATE PROCEDURE usp_GetLoggerModulesByStationName
    @StationName nvarchar(100)
AS
BEGIN
    SELECT m.LoggerModuleID, m.WMOCode, m.LoggerModuleName, m.LoggerModuleModel, m.VendorName, m.SerialNumber,
           m.HardwareVersion, m.SoftwareVersion, m.ChannelNumber, m.Ext_Module
    FROM tblLoggerModules m
    INNER JOIN tblStations s ON s.WMOCODE = m.WMOCode
    WHERE s.StationName = @StationName
    ORDER BY m.LoggerModuleID
END
