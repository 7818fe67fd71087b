CREATE PROCEDURE usp_tblFormula_DeleteRow
    @JoinSensorType_LoggerModuleID bigint
AS
BEGIN
    DELETE FROM tblFormula WHERE JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
END
