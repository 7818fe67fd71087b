CREATE PROCEDURE usp_SensorDefenition
    @SensorValue float = NULL,
    @IsSendingAlarm bit = 0,
    @LastValueUpdatedDateTime datetime = NULL,
    @SensorTypeName nvarchar(50) = NULL,
    @FK_LoggerModuleID bigint,
    @ChannelName nvarchar(50),
    @SensorAliasName nvarchar(50) = NULL,
    @SensorLocalMinValue float = NULL,
    @SensorLocalMaxValue float = NULL
AS
BEGIN
    -- A sensor is one channel of a logger module under one alias (the manual inputs share the
    -- channel "Phenomenon", the virtual sensors "Arithmetic"). Its ID is the station's WMO code
    -- followed by a four-digit number; a sensor type named for the first time is added to
    -- tblSensorTypes.
    DECLARE @TypeID bigint
    DECLARE @WMOCode bigint
    DECLARE @ID bigint
    IF @SensorTypeName IS NOT NULL
    BEGIN
        SELECT @TypeID = SensorTypeID FROM tblSensorTypes WHERE SensorTypeName = @SensorTypeName
        IF @TypeID IS NULL
        BEGIN
            SELECT @TypeID = ISNULL(MAX(SensorTypeID), 0) + 1 FROM tblSensorTypes
            INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName) VALUES (@TypeID, @SensorTypeName)
        END
    END
    SELECT @ID = JoinSensorType_LoggerModuleID FROM tblJoinSensorType_LoggerModule
    WHERE FK_LoggerModuleID = @FK_LoggerModuleID AND ChannelName = @ChannelName
      AND ISNULL(SensorAliasName, '') = ISNULL(@SensorAliasName, '')
    IF @ID IS NOT NULL
    BEGIN
        UPDATE tblJoinSensorType_LoggerModule
        SET FK_SensorTypeID = ISNULL(@TypeID, FK_SensorTypeID), SensorAliasName = @SensorAliasName,
            SensorValue = @SensorValue, IsSendingAlarm = ISNULL(@IsSendingAlarm, 0),
            LastValueUpdatedDateTime = @LastValueUpdatedDateTime,
            SensorLocalMinValue = ISNULL(@SensorLocalMinValue, SensorLocalMinValue),
            SensorLocalMaxValue = ISNULL(@SensorLocalMaxValue, SensorLocalMaxValue)
        WHERE JoinSensorType_LoggerModuleID = @ID
        RETURN
    END
    SELECT @WMOCode = WMOCode FROM tblLoggerModules WHERE LoggerModuleID = @FK_LoggerModuleID
    IF @WMOCode IS NULL SET @WMOCode = @FK_LoggerModuleID / 100
    SELECT @ID = MAX(JoinSensorType_LoggerModuleID) FROM tblJoinSensorType_LoggerModule
    WHERE JoinSensorType_LoggerModuleID > @WMOCode * 10000 AND JoinSensorType_LoggerModuleID < (@WMOCode + 1) * 10000
    SET @ID = ISNULL(@ID, @WMOCode * 10000) + 1
    INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName,
        SensorAliasName, SensorLocalMinValue, SensorLocalMaxValue, SensorValue, IsSendingAlarm, LastValueUpdatedDateTime)
    VALUES (@ID, @FK_LoggerModuleID, @TypeID, @ChannelName, @SensorAliasName, @SensorLocalMinValue, @SensorLocalMaxValue,
        @SensorValue, ISNULL(@IsSendingAlarm, 0), @LastValueUpdatedDateTime)
END
