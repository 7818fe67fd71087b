CREATE PROCEDURE usp_tblSendAndReceiveLogs_Update_By_ID
    @RepID nvarchar(50),
    @SendToCenter bit
AS
BEGIN
    UPDATE tblSendAndReceiveLogs SET SendToCenter = @SendToCenter WHERE GenFileID = @RepID
END
