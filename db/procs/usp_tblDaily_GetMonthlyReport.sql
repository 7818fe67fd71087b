CREATE PROCEDURE usp_tblDaily_GetMonthlyReport
    @WMOCode bigint,
    @Month int,
    @Year int
AS
BEGIN
    -- The daily values of one month, one row per day.
    SELECT DATEPART(day, DateTimeMilady) AS day, DateTimeMilady,
           AirTemperatureMax, AirTemperatureMin, AirTemperatureAvg, HumidityMax, HumidityMin, HumidityAvg,
           RainSum, Evaporation, SunShine, WSMax, WDMax, SurfaceTempMax, SurfaceTempMin,
           Humidity03, Humidity09, Humidity15, Temperature03, Temperature09, Temperature15,
           AirPressure03, AirPressure09, AirPressure15, QFF03, QFF09, QFF15, QFFAvg, AirPressureAvg
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND DATEPART(year, DateTimeMilady) = @Year AND DATEPART(month, DateTimeMilady) = @Month
    ORDER BY DateTimeMilady
END
