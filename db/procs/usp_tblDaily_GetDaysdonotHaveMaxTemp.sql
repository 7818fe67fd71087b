CREATE PROCEDURE usp_tblDaily_GetDaysdonotHaveMaxTemp
    @Month int,
    @wmocode nvarchar(10) = NULL,
    @YearNum int
AS
BEGIN
    SELECT COUNT(*) AS tempCount
    FROM tblDaily
    WHERE (@wmocode IS NULL OR WMOCode = @wmocode) AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND AirTemperatureMax IS NOT NULL
END
