CREATE PROCEDURE usp_tblReport_SelectRow
    @RepID nvarchar(50)
AS
BEGIN
    SELECT ReportID, WMOCode, ReportTypeName, ReportContent, ReportDateTime, SendingToSwitch, SentToSwitch, UserName, Auto, ErrorContent
    FROM tblReports
    WHERE ReportID = @RepID
END
