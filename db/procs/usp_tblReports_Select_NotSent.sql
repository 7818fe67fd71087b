CREATE PROCEDURE usp_tblReports_Select_NotSent
    @WMOCode bigint
AS
BEGIN
    SELECT ReportID, ReportTypeName, ReportContent, ReportDateTime
    FROM tblReports
    WHERE WMOCode = @WMOCode AND SendingToSwitch = 1 AND SentToSwitch = 0
    ORDER BY ReportDateTime
END
