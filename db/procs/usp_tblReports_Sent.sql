CREATE PROCEDURE usp_tblReports_Sent
    @reportID nvarchar(50),
    @ReportTypeName nvarchar(50)
AS
BEGIN
    SELECT ReportID
    FROM tblReports
    WHERE ReportID = @reportID AND ReportTypeName = @ReportTypeName AND SentToSwitch = 1
END
