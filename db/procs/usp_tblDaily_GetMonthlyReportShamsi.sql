CREATE PROCEDURE usp_tblDaily_GetMonthlyReportShamsi
    @WMOCode bigint,
    @Month int,
    @Year int
AS
BEGIN
    -- The daily values of one month of the Persian calendar; day is the day of that month.
    -- A Persian date's day count from 1379/10/12 (2001-01-01) follows the 33-year rule.
    DECLARE @From datetime
    DECLARE @To datetime
    SET @From = DATEADD(day, (365 * (@Year + 1595) + ((@Year + 1595) / 33) * 8 + (((@Year + 1595) % 33) + 3) / 4 + 1 + CASE WHEN @Month < 7 THEN (@Month - 1) * 31 ELSE (@Month - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01'))
    IF @Month = 12
        SET @To = DATEADD(day, (365 * ((@Year + 1) + 1595) + (((@Year + 1) + 1595) / 33) * 8 + ((((@Year + 1) + 1595) % 33) + 3) / 4 + 1 + CASE WHEN 1 < 7 THEN (1 - 1) * 31 ELSE (1 - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01'))
    ELSE
        SET @To = DATEADD(day, (365 * (@Year + 1595) + ((@Year + 1595) / 33) * 8 + (((@Year + 1595) % 33) + 3) / 4 + 1 + CASE WHEN (@Month + 1) < 7 THEN ((@Month + 1) - 1) * 31 ELSE ((@Month + 1) - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01'))
    SELECT DATEDIFF(day, @From, DateTimeMilady) + 1 AS day, DateTimeMilady,
           AirTemperatureMax, AirTemperatureMin, AirTemperatureAvg, HumidityMax, HumidityMin, HumidityAvg,
           Humidity03, Humidity09, Humidity15, RainSum, Evaporation, SunShine, WSMax, WDMax, WSPrevailing AS WsPrevailing,
           WDPrevailing, SurfaceTempMax, SurfaceTempMin, AirPressureAvg, DEWPOINTAvg AS DewPointAvg, WetTempAvg,
           WaperPressure, Radiation, SoilTemp5, SoilTemp10, SoilTemp20, SoilTemp50, SoilTemp100
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND DateTimeMilady >= @From AND DateTimeMilady < @To
    ORDER BY DateTimeMilady
END
