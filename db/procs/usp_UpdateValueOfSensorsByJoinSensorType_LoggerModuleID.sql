CREATE PROCEDURE usp_UpdateValueOfSensorsByJoinSensorType_LoggerModuleID
    @JoinSensorType_LoggerModuleID bigint,
    @SensorValue float,
    @MonthNum int = NULL,
    @LastValueUpdatedDateTime datetime
AS
BEGIN
    UPDATE tblJoinSensorType_LoggerModule
    SET SensorValue = @SensorValue, LastValueUpdatedDateTime = @LastValueUpdatedDateTime
    WHERE JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
END
