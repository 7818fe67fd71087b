CREATE PROCEDURE usp_tblLoggerModules_SelectAll
    @WMOCode nvarchar(10)
AS
BEGIN
    SELECT LoggerModuleID, LoggerModuleName, LoggerModuleModel, VendorName, SerialNumber,
           HardwareVersion, SoftwareVersion, ChannelNumber
    FROM tblLoggerModules
    WHERE WMOCode = @WMOCode
    ORDER BY LoggerModuleID
END
