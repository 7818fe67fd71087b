CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_Update_ID
    @JoinSensorType_LoggerModuleID bigint,
    @NewJoinSensorType_LoggerModuleID bigint
AS
BEGIN
    IF @JoinSensorType_LoggerModuleID = @NewJoinSensorType_LoggerModuleID
        RETURN
    UPDATE tblJoinSensorType_LoggerModule SET JoinSensorType_LoggerModuleID = @NewJoinSensorType_LoggerModuleID
    WHERE JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
    UPDATE tblSamplings SET Fk_JoinSensorType_LoggerModuleID = @NewJoinSensorType_LoggerModuleID
    WHERE Fk_JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
    UPDATE tblFRC SET Fk_JoinSensorType_LoggerModuleID = @NewJoinSensorType_LoggerModuleID
    WHERE Fk_JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
END
