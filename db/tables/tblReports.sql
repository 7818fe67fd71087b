CREATE TABLE tblReports (
    ReportID nvarchar(50) NOT NULL CONSTRAINT PK_tblReports PRIMARY KEY,
    WMOCode bigint NOT NULL,
    FK_StationID bigint NULL,
    FK_UserID bigint NULL,
    UserName nvarchar(50) NULL,
    ReportTypeName nvarchar(50) NOT NULL,
    ReportContent nvarchar(max) NULL,
    BufrContent varbinary(max) NULL,
    ReportDateTime datetime NOT NULL,
    SendingToSwitch bit NOT NULL DEFAULT 0,
    SentToSwitch bit NOT NULL DEFAULT 0,
    Auto bit NOT NULL DEFAULT 0,
    ErrorContent nvarchar(max) NULL,
    dt nvarchar(20) NULL
)
