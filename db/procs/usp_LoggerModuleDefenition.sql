CREATE PROCEDURE usp_LoggerModuleDefenition
    @Ext bit = 0,
    @WMOCode nvarchar(10) = NULL,
    @StationName nvarchar(100) = NULL,
    @LoggerModuleID bigint,
    @LoggerModuleName nvarchar(50),
    @LoggerModuleModel nvarchar(50),
    @VendorName nvarchar(50),
    @SerialNumber nvarchar(50),
    @HardwareVersion nvarchar(50),
    @SoftwareVersion nvarchar(50),
    @ChannelNumber int
AS
BEGIN
    -- 004 names the station by its name instead of its WMO code.
    IF @WMOCode IS NULL
        SELECT @WMOCode = WMOCODE FROM tblStations WHERE StationName = @StationName
    IF EXISTS (SELECT LoggerModuleID FROM tblLoggerModules WHERE LoggerModuleID = @LoggerModuleID)
        UPDATE tblLoggerModules
        SET WMOCode = @WMOCode, LoggerModuleName = @LoggerModuleName, LoggerModuleModel = @LoggerModuleModel,
            VendorName = @VendorName, SerialNumber = @SerialNumber, HardwareVersion = @HardwareVersion,
            SoftwareVersion = @SoftwareVersion, ChannelNumber = @ChannelNumber, Ext_Module = ISNULL(@Ext, 0)
        WHERE LoggerModuleID = @LoggerModuleID
    ELSE
        INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, LoggerModuleModel, VendorName,
                                      SerialNumber, HardwareVersion, SoftwareVersion, ChannelNumber, Ext_Module)
        VALUES (@LoggerModuleID, @WMOCode, @LoggerModuleName, @LoggerModuleModel, @VendorName,
                @SerialNumber, @HardwareVersion, @SoftwareVersion, @ChannelNumber, ISNULL(@Ext, 0))
END
