CREATE PROCEDURE usp_GetLoggerModulesByWMOCode
    @WMOCode nvarchar(10),
    @Ext bit = NULL
AS
BEGIN
    -- @Ext picks the modules of the extension set (1) or of the main logger (0); without it, all.
    SELECT LoggerModuleID, WMOCode, LoggerModuleName, LoggerModuleModel, VendorName, SerialNumber,
           HardwareVersion, SoftwareVersion, ChannelNumber, Ext_Module
    FROM tblLoggerModules
    WHERE WMOCode = @WMOCode AND (@Ext IS NULL OR ISNULL(Ext_Module, 0) = @Ext)
    ORDER BY LoggerModuleID
END
