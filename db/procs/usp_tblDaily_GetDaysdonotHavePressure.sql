CREATE PROCEDURE usp_tblDaily_GetDaysdonotHavePressure
    @Month int,
    @wmocode nvarchar(10) = NULL,
    @YearNum int
AS
BEGIN
    SELECT COUNT(*) AS PressureCount
    FROM tblDaily
    WHERE (@wmocode IS NULL OR WMOCode = @wmocode) AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND AirPressureAvg IS NOT NULL
END
