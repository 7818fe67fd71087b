CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode
    @wmocode nvarchar(10)
AS
BEGIN
    SELECT j.JoinSensorType_LoggerModuleID, j.FK_LoggerModuleID, j.FK_SensorTypeID, j.ChannelName,
           j.SensorAliasName, j.SensorLocalMinValue, j.SensorLocalMaxValue, j.SensorValue,
           j.IsSendingAlarm, j.LastValueUpdatedDateTime
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE m.WMOCode = @wmocode
    ORDER BY j.JoinSensorType_LoggerModuleID
END
