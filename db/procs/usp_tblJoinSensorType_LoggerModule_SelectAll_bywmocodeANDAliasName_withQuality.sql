CREATE PROCEDURE usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName_withQuality
    @Aliasname nvarchar(50),
    @wmocode nvarchar(10)
AS
BEGIN
    SELECT j.JoinSensorType_LoggerModuleID, j.ChannelName, j.SensorAliasName, j.SensorValue,
           j.LastValueUpdatedDateTime
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE m.WMOCode = @wmocode AND j.SensorAliasName = RTRIM(@Aliasname)
      AND j.SensorValue IS NOT NULL AND j.SensorValue <> 99999
END
