CREATE PROCEDURE usp_tblDaily_GetMaxAvgTempDay
    @Month int,
    @wmocode nvarchar(10),
    @YearNum int,
    @Val float
AS
BEGIN
    SELECT DateTimeMilady, AirTemperatureAvg
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND AirTemperatureAvg = @Val
    ORDER BY DateTimeMilady
END
