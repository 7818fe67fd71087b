CREATE PROCEDURE usp_tblDaily_GetWDMAX
    @WMOCode bigint,
    @YearNum int,
    @Month int,
    @WSMax float
AS
BEGIN
    -- The direction of the month's strongest wind: WDMax of the day whose WSMax is the one given.
    SELECT TOP 1 WDMax
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND DATEPART(year, DateTimeMilady) = @YearNum AND DATEPART(month, DateTimeMilady) = @Month
      AND ABS(WSMax - @WSMax) < 0.01
    ORDER BY DateTimeMilady
END
