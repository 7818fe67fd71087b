CREATE PROCEDURE usp_tblMonthlySensorMinMax_Delete
    @sensorAliasName nvarchar(50)
AS
BEGIN
    DELETE FROM tblMonthlySensorMinMax WHERE SensorAliasName = @sensorAliasName
END
