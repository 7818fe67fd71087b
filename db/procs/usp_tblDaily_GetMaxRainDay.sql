CREATE PROCEDURE usp_tblDaily_GetMaxRainDay
    @Month int,
    @wmocode nvarchar(10),
    @YearNum int,
    @Val float
AS
BEGIN
    SELECT DateTimeMilady, RainSum
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND RainSum = @Val
    ORDER BY DateTimeMilady
END
