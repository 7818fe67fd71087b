CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmaticFormul
    @wmocode nvarchar(10),
    @SenID bigint
AS
BEGIN
    -- The formula of one virtual sensor of the station.
    SELECT f.JoinSensorType_LoggerModuleID, f.AliasName, f.Formula, f.unit AS Unit
    FROM tblFormula f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.JoinSensorType_LoggerModuleID
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE f.JoinSensorType_LoggerModuleID = @SenID AND m.WMOCode = @wmocode
END
