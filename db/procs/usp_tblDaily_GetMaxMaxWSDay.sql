CREATE PROCEDURE usp_tblDaily_GetMaxMaxWSDay
    @Month int,
    @wmocode nvarchar(10),
    @YearNum int,
    @Val float
AS
BEGIN
    SELECT DateTimeMilady, WSMax
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @YearNum AND WSMax = @Val
    ORDER BY DateTimeMilady
END
