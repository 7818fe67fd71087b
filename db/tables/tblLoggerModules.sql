CREATE TABLE tblLoggerModules (
    LoggerModuleID bigint NOT NULL PRIMARY KEY,
    WMOCode bigint NOT NULL,
    LoggerModuleName nvarchar(50) NULL,
    LoggerModuleModel nvarchar(50) NULL,
    VendorName nvarchar(50) NULL,
    SerialNumber nvarchar(50) NULL,
    HardwareVersion nvarchar(50) NULL,
    SoftwareVersion nvarchar(50) NULL,
    ChannelNumber int NULL,
    Ext_Module bit NULL DEFAULT 0
)
