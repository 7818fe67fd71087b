CREATE PROCEDURE usp_tblSensorTypes_SelectIDByName
    @Name nvarchar(50)
AS
BEGIN
    SELECT SensorTypeID FROM tblSensorTypes WHERE SensorTypeName = @Name
END
