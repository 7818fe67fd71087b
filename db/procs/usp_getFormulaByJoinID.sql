CREATE PROCEDURE usp_getFormulaByJoinID
    @JoinID bigint
AS
BEGIN
    SELECT TOP 1 Formula FROM tblFormula WHERE JoinSensorType_LoggerModuleID = @JoinID
END
