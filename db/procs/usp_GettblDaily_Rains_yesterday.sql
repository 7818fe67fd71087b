CREATE PROCEDURE usp_GettblDaily_Rains_yesterday
    @Month int,
    @wmocode bigint,
    @Year int
AS
BEGIN
    -- Yesterday's three-hour rain amounts (the day before today, also across a month's start).
    SELECT ISNULL(Rain03, 0) AS Rain03, ISNULL(Rain36, 0) AS Rain36, ISNULL(Rain69, 0) AS Rain69,
           ISNULL(Rain912, 0) AS Rain912, ISNULL(Rain1215, 0) AS Rain1215, ISNULL(Rain1518, 0) AS Rain1518,
           ISNULL(Rain1821, 0) AS Rain1821, ISNULL(Rain210, 0) AS Rain210, DateTimeMilady
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEDIFF(day, DateTimeMilady, GETDATE()) = 1
END
