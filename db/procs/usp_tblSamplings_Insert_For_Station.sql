CREATE PROCEDURE usp_tblSamplings_Insert_For_Station
    @WMOCode bigint,
    @Fk_JoinSensorType_LoggerModuleID bigint,
    @Value float,
    @MonthNum int = NULL,
    @SampleDateTime datetime
AS
BEGIN
    INSERT INTO tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, MonthNum, SampleDateTime)
    VALUES (@WMOCode, @Fk_JoinSensorType_LoggerModuleID, @Value, ISNULL(@MonthNum, DATEPART(month, @SampleDateTime)), @SampleDateTime)
END
