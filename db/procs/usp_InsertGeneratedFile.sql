CREATE PROCEDURE usp_InsertGeneratedFile
    @GenFileID nvarchar(50),
    @FileNameAndAddress nvarchar(260),
    @LogDateTime datetime,
    @SendOrReceive int,
    @FileSize bigint,
    @WMOCODE nvarchar(10),
    @HasStoredInDB bit,
    @StationMetadataSendingStatus int,
    @HasSentToSwitch bit,
    @FileType nvarchar(20)
AS
BEGIN
    INSERT INTO tblSendAndReceiveLogs (GenFileID, FileNameAndAddress, LogDateTime, SendOrReceive, FileSize, WMOCODE,
                                       HasStoredInDB, StationMetadataSendingStatus, HasSentToSwitch, FileType)
    VALUES (@GenFileID, @FileNameAndAddress, @LogDateTime, @SendOrReceive, @FileSize, @WMOCODE,
            @HasStoredInDB, @StationMetadataSendingStatus, @HasSentToSwitch, @FileType)
END
