CREATE PROCEDURE usp_tblSendAndReceiveLogs_SelectAll_BYFiletype
    @Filetype nvarchar(20),
    @Wmocode bigint,
    @startsatetime nvarchar(30),
    @endsatetime nvarchar(30)
AS
BEGIN
    SELECT SendAndReceiveLogID, FileNameAndAddress, LogDateTime, FileSize, FileType, HasSentToSwitch, SendToCenter
    FROM tblSendAndReceiveLogs
    WHERE FileType = @Filetype AND WMOCODE = @Wmocode
      AND LogDateTime >= CONVERT(datetime, @startsatetime) AND LogDateTime <= CONVERT(datetime, @endsatetime)
    ORDER BY LogDateTime DESC
END
