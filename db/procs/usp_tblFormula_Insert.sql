CREATE PROCEDURE usp_tblFormula_Insert
    @AliasName nvarchar(50),
    @Formula nvarchar(max),
    @unit nvarchar(20) = NULL
AS
BEGIN
    -- The formula belongs to the (virtual) sensor of that alias name.
    DECLARE @ID bigint
    SELECT @ID = MAX(JoinSensorType_LoggerModuleID) FROM tblJoinSensorType_LoggerModule WHERE SensorAliasName = @AliasName
    INSERT INTO tblFormula (JoinSensorType_LoggerModuleID, AliasName, Formula, unit)
    VALUES (@ID, @AliasName, @Formula, @unit)
END
