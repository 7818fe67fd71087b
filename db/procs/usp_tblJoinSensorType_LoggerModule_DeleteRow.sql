CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_DeleteRow
    @JoinSensorType_LoggerModuleID bigint
AS
BEGIN
    DELETE FROM tblJoinSensorType_LoggerModule WHERE JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
END
