CREATE PROCEDURE usp_tblReports_SelectForSCData
    @WMOCode bigint,
    @StartDatetime datetime,
    @EndDatetime datetime
AS
BEGIN
    SELECT ReportID, ReportTypeName, ReportContent, ReportDateTime
    FROM tblReports
    WHERE WMOCode = @WMOCode AND ReportDateTime >= @StartDatetime AND ReportDateTime <= @EndDatetime
    ORDER BY ReportDateTime
END
