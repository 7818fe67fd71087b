CREATE PROCEDURE usp_tblFrcs_Update_For_Station_Sonati
    @WMOCode bigint,
    @SampleDateTime datetime,
    @Value float,
    @SensorAliasName nvarchar(50)
AS
BEGIN
    UPDATE tblFRC SET Value = @Value
    WHERE WMOCode = @WMOCode AND DATEDIFF(second, FRCDateTime, @SampleDateTime) = 0
      AND Fk_JoinSensorType_LoggerModuleID IN (SELECT JoinSensorType_LoggerModuleID FROM tblJoinSensorType_LoggerModule WHERE SensorAliasName = @SensorAliasName)
END
