CREATE PROCEDURE usp_tblMonthlySensorMinMax_Insert
    @MonthNum int,
    @SenAliasName nvarchar(50),
    @MonthlySensorMin float,
    @MonthlySensorMax float,
    @wmocode bigint
AS
BEGIN
    DECLARE @ID bigint
    SELECT @ID = MAX(j.JoinSensorType_LoggerModuleID)
    FROM tblJoinSensorType_LoggerModule j
    INNER JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID
    WHERE j.SensorAliasName = @SenAliasName AND m.WMOCode = @wmocode
    INSERT INTO tblMonthlySensorMinMax (WMOCode, FK_tblJoinSensorType_LoggerModule, SensorAliasName, MonthNum, MonthlySensorMin, MonthlySensorMax)
    VALUES (@wmocode, @ID, @SenAliasName, @MonthNum, @MonthlySensorMin, @MonthlySensorMax)
END
