CREATE PROCEDURE usp_tblSYNOPs_Sent_Update
    @SYNOPID bigint
AS
BEGIN
    UPDATE tblReports SET SentToSwitch = 1 WHERE ReportID = @SYNOPID
END
