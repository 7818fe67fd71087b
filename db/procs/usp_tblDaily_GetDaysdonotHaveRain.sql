CREATE PROCEDURE usp_tblDaily_GetDaysdonotHaveRain
    @Month int,
    @wmocode nvarchar(10) = NULL,
    @YearNum int
AS
BEGIN
    SELECT COUNT(*) AS RainCount
    FROM tblDaily
    WHERE (@wmocode IS NULL OR WMOCode = @wmocode) AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND RainSum IS NOT NULL
END
