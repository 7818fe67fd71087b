CREATE PROCEDURE usp_tblFRCs_Insert_For_Station
    @WMOCode bigint,
    @Fk_JoinSensorType_LoggerModuleID bigint,
    @Value float,
    @MonthNum int,
    @FRCDateTime datetime
AS
BEGIN
    INSERT INTO tblFRC (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, MonthNum, FRCDateTime)
    VALUES (@WMOCode, @Fk_JoinSensorType_LoggerModuleID, @Value, @MonthNum, @FRCDateTime)
END
