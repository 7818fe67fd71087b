CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_Update_Arithmetic
    @JoinSensorType_LoggerModuleID bigint,
    @SensorAliasName nvarchar(50),
    @SensorValue float,
    @LoggerModuleName nvarchar(50) = NULL,
    @LastValueUpdatedDateTime datetime
AS
BEGIN
    UPDATE tblJoinSensorType_LoggerModule
    SET SensorAliasName = @SensorAliasName, SensorValue = @SensorValue, LastValueUpdatedDateTime = @LastValueUpdatedDateTime
    WHERE JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
END
