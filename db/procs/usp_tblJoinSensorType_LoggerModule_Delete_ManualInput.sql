CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_Delete_ManualInput
AS
BEGIN
    DELETE FROM tblJoinSensorType_LoggerModule
    WHERE FK_SensorTypeID IN (SELECT SensorTypeID FROM tblSensorTypes WHERE SensorTypeName = 'Manual Input')
END
