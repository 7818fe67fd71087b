CREATE PROCEDURE usp_tblDaily_AVG_Climat
    @Month int,
    @wmocode nvarchar(10),
    @Year int
AS
BEGIN
    SELECT AVG(QFFAvg) AS avgqff, AVG(AirPressureAvg) AS avgairpressure, AVG(AirTemperatureAvg) AS avgairtemperature,
           AVG(WaperPressure) AS avgVaper, MAX(AirTemperatureAvg) AS maxavgairtemperature,
           MIN(AirTemperatureAvg) AS minavgairtemperature, MAX(RainSum) AS maxRainSum, SUM(RainSum) AS rainsum,
           MAX(WSMax) AS maxwsmax, SUM(SunShine) AS sumsunshine, AVG(AirTemperatureMax) AS tempmaxavg,
           MAX(AirTemperatureMax) AS tempmaxmax, AVG(AirTemperatureMin) AS tempminavg, MIN(AirTemperatureMin) AS tempminmin
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @Year
END
