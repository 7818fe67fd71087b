CREATE PROCEDURE usp_tblDaily_DateTime
    @WMOCode nvarchar(10),
    @StartDateTime datetime,
    @EndDateTime datetime
AS
BEGIN
    SELECT DateTimeMilady, AirTemperatureMax, AirTemperatureMin, AirTemperatureAvg, HumidityMin, HumidityMax,
           HumidityAvg, RainSum, Evaporation, SunShine, WSMax, WDMax, AirPressureAvg, QFFAvg
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND DateTimeMilady >= @StartDateTime AND DateTimeMilady <= @EndDateTime
    ORDER BY DateTimeMilady
END
