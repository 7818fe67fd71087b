CREATE PROCEDURE usp_SensorDefenition_Import
    @SensorValue float = NULL,
    @IsSendingAlarm bit = 0,
    @LastValueUpdatedDateTime datetime = NULL,
    @FK_SensorTypeID bigint = NULL,
    @FK_LoggerModuleID bigint,
    @ChannelName nvarchar(50),
    @SensorAliasName nvarchar(50) = NULL
AS
BEGIN
    -- As usp_SensorDefenition, with the sensor type given by its ID (from a saved config file).
    DECLARE @WMOCode bigint
    DECLARE @ID bigint
    SELECT @ID = JoinSensorType_LoggerModuleID FROM tblJoinSensorType_LoggerModule
    WHERE FK_LoggerModuleID = @FK_LoggerModuleID AND ChannelName = @ChannelName
      AND ISNULL(SensorAliasName, '') = ISNULL(@SensorAliasName, '')
    IF @ID IS NOT NULL
    BEGIN
        UPDATE tblJoinSensorType_LoggerModule
        SET FK_SensorTypeID = @FK_SensorTypeID, SensorAliasName = @SensorAliasName, SensorValue = @SensorValue,
            IsSendingAlarm = ISNULL(@IsSendingAlarm, 0), LastValueUpdatedDateTime = @LastValueUpdatedDateTime
        WHERE JoinSensorType_LoggerModuleID = @ID
        RETURN
    END
    SELECT @WMOCode = WMOCode FROM tblLoggerModules WHERE LoggerModuleID = @FK_LoggerModuleID
    IF @WMOCode IS NULL SET @WMOCode = @FK_LoggerModuleID / 100
    SELECT @ID = MAX(JoinSensorType_LoggerModuleID) FROM tblJoinSensorType_LoggerModule
    WHERE JoinSensorType_LoggerModuleID > @WMOCode * 10000 AND JoinSensorType_LoggerModuleID < (@WMOCode + 1) * 10000
    SET @ID = ISNULL(@ID, @WMOCode * 10000) + 1
    INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName,
        SensorAliasName, SensorValue, IsSendingAlarm, LastValueUpdatedDateTime)
    VALUES (@ID, @FK_LoggerModuleID, @FK_SensorTypeID, @ChannelName, @SensorAliasName, @SensorValue,
        ISNULL(@IsSendingAlarm, 0), @LastValueUpdatedDateTime)
END
