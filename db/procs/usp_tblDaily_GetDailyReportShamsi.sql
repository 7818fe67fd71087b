CREATE PROCEDURE usp_tblDaily_GetDailyReportShamsi
    @WMOCode bigint,
    @StartTime nvarchar(30),
    @EndTime nvarchar(30)
AS
BEGIN
    -- The daily values of the days in the range, one row per day (day: its date).
    SELECT CONVERT(date, DateTimeMilady) AS day, DateTimeMilady,
           AirTemperatureMin, AirTemperatureMax, AirTemperatureAvg, HumidityMin, HumidityMax, HumidityAvg,
           RainSum, SunShine, WSMax, WDMax
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND DateTimeMilady >= CONVERT(date, CONVERT(datetime, @StartTime))
      AND DateTimeMilady <= CONVERT(datetime, @EndTime)
    ORDER BY DateTimeMilady
END
