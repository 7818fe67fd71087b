CREATE PROCEDURE usp_tblMETARs_Sent_Update
    @METARID bigint
AS
BEGIN
    UPDATE tblReports SET SentToSwitch = 1 WHERE ReportID = @METARID
END
