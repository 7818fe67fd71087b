CREATE TABLE tblFRC (
    FrcID bigint IDENTITY(1,1) NOT NULL,
    WMOCode bigint NOT NULL,
    Fk_JoinSensorType_LoggerModuleID bigint NOT NULL,
    Value float NULL,
    MonthNum int NULL,
    FRCDateTime datetime NOT NULL,
    CONSTRAINT PK_tblFRC PRIMARY KEY (WMOCode, Fk_JoinSensorType_LoggerModuleID, FRCDateTime)
)
