CREATE PROCEDURE usp_tblDaily_GetDaysdonotHaveSunShine
    @Month int,
    @wmocode nvarchar(10) = NULL,
    @YearNum int
AS
BEGIN
    SELECT COUNT(*) AS SunShine
    FROM tblDaily
    WHERE (@wmocode IS NULL OR WMOCode = @wmocode) AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND SunShine IS NOT NULL
END
