CREATE TABLE tblSensorTypes (
    SensorTypeID bigint NOT NULL PRIMARY KEY,
    SensorTypeName nvarchar(50) NOT NULL,
    MeasurementUnit nvarchar(20) NULL
)
