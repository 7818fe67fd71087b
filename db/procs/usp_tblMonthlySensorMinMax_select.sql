CREATE PROCEDURE usp_tblMonthlySensorMinMax_select
    @MonthNum int,
    @aliasname nvarchar(50)
AS
BEGIN
    SELECT MonthlySensorMinMaxID, SensorAliasName, MonthNum, MonthlySensorMin, MonthlySensorMax
    FROM tblMonthlySensorMinMax
    WHERE MonthNum = @MonthNum AND SensorAliasName = @aliasname
END
