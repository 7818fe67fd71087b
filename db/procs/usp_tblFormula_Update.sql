CREATE PROCEDURE usp_tblFormula_Update
    @JoinSensorType_LoggerModuleID bigint,
    @Formula nvarchar(max),
    @unit nvarchar(20) = NULL
AS
BEGIN
    UPDATE tblFormula SET Formula = @Formula, unit = ISNULL(@unit, unit)
    WHERE JoinSensorType_LoggerModuleID = @JoinSensorType_LoggerModuleID
END
