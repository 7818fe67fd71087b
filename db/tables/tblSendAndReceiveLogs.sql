CREATE TABLE tblSendAndReceiveLogs (
    SendAndReceiveLogID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GenFileID nvarchar(50) NOT NULL,
    FileNameAndAddress nvarchar(260) NULL,
    LogDateTime datetime NULL,
    SendOrReceive int NOT NULL DEFAULT 1,
    FileSize bigint NULL,
    WMOCODE bigint NOT NULL,
    HasStoredInDB bit NOT NULL DEFAULT 0,
    StationMetadataSendingStatus int NOT NULL DEFAULT 0,
    HasSentToSwitch bit NOT NULL DEFAULT 0,
    FileType nvarchar(20) NULL,
    SendToCenter bit NOT NULL DEFAULT 0
)
