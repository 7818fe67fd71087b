CREATE PROCEDURE usp_Get_Sensor_MinMax
    @senaliasname nvarchar(50),
    @wmocode nvarchar(10)
AS
BEGIN
    SELECT TOP 1 MonthlySensorMin AS MonthlySensormin, MonthlySensorMax AS MonthlySensormax
    FROM tblMonthlySensorMinMax
    WHERE WMOCode = @wmocode AND SensorAliasName = @senaliasname AND MonthNum = DATEPART(month, GETDATE())
END
