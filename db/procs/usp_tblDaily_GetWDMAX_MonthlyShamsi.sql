CREATE PROCEDURE usp_tblDaily_GetWDMAX_MonthlyShamsi
    @WMOCode bigint,
    @Month int,
    @WSMax float,
    @Day int
AS
BEGIN
    -- WDMax of that day of the Persian month, in the current Persian year or the one before,
    -- whose WSMax is the one given. A Persian date's day count from 1379/10/12 (2001-01-01)
    -- follows the 33-year rule.
    DECLARE @Year int
    DECLARE @D1 datetime
    DECLARE @D2 datetime
    SET @Year = DATEPART(year, GETDATE()) - 621
    IF DATEADD(day, (365 * (@Year + 1595) + ((@Year + 1595) / 33) * 8 + (((@Year + 1595) % 33) + 3) / 4 + 1 + CASE WHEN 1 < 7 THEN (1 - 1) * 31 ELSE (1 - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01')) > GETDATE()
        SET @Year = @Year - 1
    SET @D1 = DATEADD(day, (365 * (@Year + 1595) + ((@Year + 1595) / 33) * 8 + (((@Year + 1595) % 33) + 3) / 4 + @Day + CASE WHEN @Month < 7 THEN (@Month - 1) * 31 ELSE (@Month - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01'))
    SET @D2 = DATEADD(day, (365 * ((@Year - 1) + 1595) + (((@Year - 1) + 1595) / 33) * 8 + ((((@Year - 1) + 1595) % 33) + 3) / 4 + @Day + CASE WHEN @Month < 7 THEN (@Month - 1) * 31 ELSE (@Month - 7) * 30 + 186 END - 355668 - 730851), CONVERT(datetime, '2001-01-01'))
    SELECT TOP 1 WDMax
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND ABS(WSMax - @WSMax) < 0.01
      AND (DATEDIFF(day, DateTimeMilady, @D1) = 0 OR DATEDIFF(day, DateTimeMilady, @D2) = 0)
    ORDER BY DateTimeMilady DESC
END
