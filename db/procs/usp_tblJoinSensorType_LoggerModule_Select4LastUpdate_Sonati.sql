CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_Select4LastUpdate_Sonati
    @WMOCode nvarchar(10)
AS
BEGIN
    SELECT MAX(j.LastValueUpdatedDateTime) AS LastDateTime
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE m.WMOCode = @WMOCode
END
