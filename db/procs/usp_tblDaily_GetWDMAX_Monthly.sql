CREATE PROCEDURE usp_tblDaily_GetWDMAX_Monthly
    @WMOCode bigint,
    @Month int,
    @WSMax float,
    @Day int
AS
BEGIN
    -- WDMax of that day of the month (the latest year that has it) whose WSMax is the one given.
    SELECT TOP 1 WDMax
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(day, DateTimeMilady) = @Day
      AND ABS(WSMax - @WSMax) < 0.01
    ORDER BY DateTimeMilady DESC
END
