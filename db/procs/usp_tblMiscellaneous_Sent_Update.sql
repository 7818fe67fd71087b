CREATE PROCEDURE usp_tblMiscellaneous_Sent_Update
    @RepID bigint
AS
BEGIN
    UPDATE tblMiscellaneous SET SentToSwitch = 1 WHERE MiscellaneousID = @RepID
END
