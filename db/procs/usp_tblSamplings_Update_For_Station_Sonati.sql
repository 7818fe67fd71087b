CREATE PROCEDURE usp_tblSamplings_Update_For_Station_Sonati
    @WMOCode bigint,
    @SampleDateTime datetime,
    @Value float,
    @SensorAliasName nvarchar(50)
AS
BEGIN
    UPDATE tblSamplings SET Value = @Value
    WHERE WMOCode = @WMOCode AND DATEDIFF(second, SampleDateTime, @SampleDateTime) = 0
      AND Fk_JoinSensorType_LoggerModuleID IN (SELECT JoinSensorType_LoggerModuleID FROM tblJoinSensorType_LoggerModule WHERE SensorAliasName = @SensorAliasName)
END
