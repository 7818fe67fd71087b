CREATE PROCEDURE usp_tblReports_Select_TOP_1LastHour
    @WMOCode nvarchar(10)
AS
BEGIN
    SELECT TOP 1 ReportID, ReportTypeName, ReportContent, ReportDateTime
    FROM tblReports
    WHERE WMOCode = @WMOCode
      AND SendingToSwitch = 1 AND SentToSwitch = 0
      AND ReportDateTime >= DATEADD(hour, -1, GETDATE())
    ORDER BY ReportDateTime DESC
END
