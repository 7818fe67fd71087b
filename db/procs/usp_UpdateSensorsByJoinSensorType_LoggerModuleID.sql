CREATE PROCEDURE usp_UpdateSensorsByJoinSensorType_LoggerModuleID
    @JoinSensorType_LoggerModuleID bigint,
    @SensorAliasName nvarchar(50),
    @SensorTypeName nvarchar(50) = NULL,
    @SensorLocalMinValue float = NULL,
    @SensorLocalMaxValue float = NULL
AS
BEGIN
    DECLARE @TypeID bigint
    IF @SensorTypeName IS NOT NULL AND @SensorTypeName <> ''
    BEGIN
        SELECT @TypeID = SensorTypeID FROM tblSensorTypes WHERE SensorTypeName = @SensorTypeName
        IF @TypeID IS NULL
        BEGIN
            SELECT @TypeID = ISNULL(MAX(SensorTypeID), 0) + 1 FROM tblSensorTypes
            INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName) VALUES (@TypeID, @SensorTypeName)
        END
    END
    UPDATE tblJoinSensorType_LoggerModule
    SET SensorAliasName = @SensorAliasName, FK_SensorTypeID = ISNULL(@TypeID, FK_SensorTypeID),
        SensorLocalMinValue = ISNULL(@SensorLocalMinValue, SensorLocalMinValue),
        SensorLocalMaxValue = ISNULL(@SensorLocalMaxValue, SensorLocalMaxValue)
    WHERE JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
END
