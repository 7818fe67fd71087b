CREATE PROCEDURE usp_tblDaily_GetMinMinTempDay
    @Month int,
    @wmocode nvarchar(10),
    @YearNum int,
    @Val float
AS
BEGIN
    SELECT DateTimeMilady, AirTemperatureMin
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND AirTemperatureMin = @Val
    ORDER BY DateTimeMilady
END
