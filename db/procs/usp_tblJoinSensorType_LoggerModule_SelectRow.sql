CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_SelectRow
    @JoinSensorType_LoggerModuleID bigint
AS
BEGIN
    SELECT JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName,
           SensorLocalMinValue, SensorLocalMaxValue, SensorValue, IsSendingAlarm, LastValueUpdatedDateTime
    FROM tblJoinSensorType_LoggerModule
    WHERE JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
END
