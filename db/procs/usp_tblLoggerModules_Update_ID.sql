CREATE PROCEDURE usp_tblLoggerModules_Update_ID
    @LoggerModuleID bigint,
    @NewLoggerModuleID bigint
AS
BEGIN
    IF @LoggerModuleID = @NewLoggerModuleID
        RETURN
    UPDATE tblLoggerModules SET LoggerModuleID = @NewLoggerModuleID WHERE LoggerModuleID = @LoggerModuleID
    UPDATE tblJoinSensorType_LoggerModule SET FK_LoggerModuleID = @NewLoggerModuleID WHERE FK_LoggerModuleID = @LoggerModuleID
END
