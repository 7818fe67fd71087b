CREATE PROCEDURE usp_tblDaily_YearReport
    @WMOCode bigint,
    @YearNum int
AS
BEGIN
    -- One row per month of the year: means, extremes and the rain and evaporation totals of its days.
    SELECT DATEPART(month, DateTimeMilady) AS MONTHs,
           AVG(AirTemperatureAvg) AS AirTemperatureAvg, MAX(AirTemperatureMax) AS AirTemperatureMax,
           MIN(AirTemperatureMin) AS AirTemperatureMin, AVG(HumidityAvg) AS HumidityAvg,
           MAX(HumidityMax) AS HumidityMax, MIN(HumidityMin) AS HumidityMin,
           SUM(RainSum) AS RainSum, MAX(WSMax) AS WSMax, SUM(Evaporation) AS Evaporation
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND DATEPART(year, DateTimeMilady) = @YearNum
    GROUP BY DATEPART(month, DateTimeMilady)
    ORDER BY DATEPART(month, DateTimeMilady)
END
