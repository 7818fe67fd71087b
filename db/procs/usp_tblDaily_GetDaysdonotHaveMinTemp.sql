CREATE PROCEDURE usp_tblDaily_GetDaysdonotHaveMinTemp
    @Month int,
    @wmocode nvarchar(10) = NULL,
    @YearNum int
AS
BEGIN
    SELECT COUNT(*) AS tempCount
    FROM tblDaily
    WHERE (@wmocode IS NULL OR WMOCode = @wmocode) AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND AirTemperatureMin IS NOT NULL
END
