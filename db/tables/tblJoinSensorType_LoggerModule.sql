CREATE TABLE tblJoinSensorType_LoggerModule (
    JoinSensorType_LoggerModuleID bigint NOT NULL PRIMARY KEY,
    FK_LoggerModuleID bigint NOT NULL,
    FK_SensorTypeID bigint NULL,
    ChannelName nvarchar(50) NULL,
    SensorAliasName nvarchar(50) NULL,
    SensorLocalMinValue float NULL,
    SensorLocalMaxValue float NULL,
    SensorValue float NULL,
    IsSendingAlarm bit NOT NULL DEFAULT 0,
    LastValueUpdatedDateTime datetime NULL,
    ValueQuality int NULL DEFAULT 0
)
