CREATE PROCEDURE usp_tblDaily_GetMaxMaxTempDay
    @Month int,
    @wmocode nvarchar(10),
    @YearNum int,
    @Val float
AS
BEGIN
    SELECT DateTimeMilady, AirTemperatureMax
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND AirTemperatureMax = @Val
    ORDER BY DateTimeMilady
END
