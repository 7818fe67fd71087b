CREATE PROCEDURE usp_GettblDaily_Rains24
    @Month int,
    @wmocode bigint,
    @Year int
AS
BEGIN
    -- Rain of the 24 hours ending 03 UTC today: yesterday from 03 UTC on, and today's 00-03 UTC.
    SELECT SUM(CASE WHEN DATEDIFF(day, DateTimeMilady, GETDATE()) = 0 THEN ISNULL(Rain03, 0)
                    ELSE ISNULL(Rain36, 0) + ISNULL(Rain69, 0) + ISNULL(Rain912, 0) + ISNULL(Rain1215, 0)
                         + ISNULL(Rain1518, 0) + ISNULL(Rain1821, 0) + ISNULL(Rain210, 0) END) AS sum24
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEDIFF(day, DateTimeMilady, GETDATE()) IN (0, 1)
END
