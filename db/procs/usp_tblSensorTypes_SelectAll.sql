CREATE PROCEDURE usp_tblSensorTypes_SelectAll
AS
BEGIN
    SELECT SensorTypeID, SensorTypeName, MeasurementUnit
    FROM tblSensorTypes
    ORDER BY SensorTypeName
END
