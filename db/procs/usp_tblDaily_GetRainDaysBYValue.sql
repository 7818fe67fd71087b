CREATE PROCEDURE usp_tblDaily_GetRainDaysBYValue
    @Month int,
    @wmocode nvarchar(10),
    @YearNum int,
    @RainVal float
AS
BEGIN
    SELECT COUNT(*) AS rainyCount
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND RainSum >= @RainVal
END
