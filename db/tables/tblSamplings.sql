CREATE TABLE tblSamplings (
    SamplingID bigint IDENTITY(1,1) NOT NULL,
    WMOCode bigint NOT NULL,
    Fk_JoinSensorType_LoggerModuleID bigint NOT NULL,
    Value float NULL,
    MonthNum int NULL,
    SampleDateTime datetime NOT NULL,
    CONSTRAINT PK_tblSamplings PRIMARY KEY (WMOCode, Fk_JoinSensorType_LoggerModuleID, SampleDateTime)
)
