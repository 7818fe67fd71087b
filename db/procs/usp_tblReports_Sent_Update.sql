CREATE PROCEDURE usp_tblReports_Sent_Update
    @RepID nvarchar(50)
AS
BEGIN
    UPDATE tblReports SET SentToSwitch = 1 WHERE ReportID = @RepID
END
