CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_Update_Sonati
    @SensorAliasName nvarchar(50),
    @LastValueUpdatedDateTime datetime,
    @SensorValue float
AS
BEGIN
    UPDATE tblJoinSensorType_LoggerModule
    SET SensorValue = @SensorValue, LastValueUpdatedDateTime = @LastValueUpdatedDateTime
    WHERE SensorAliasName = @SensorAliasName
END
