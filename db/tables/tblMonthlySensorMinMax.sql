CREATE TABLE tblMonthlySensorMinMax (
    MonthlySensorMinMaxID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WMOCode bigint NOT NULL,
    FK_tblJoinSensorType_LoggerModule bigint NULL,
    SensorAliasName nvarchar(50) NOT NULL,
    MonthNum int NOT NULL,
    MonthlySensorMin float NULL,
    MonthlySensorMax float NULL
)
