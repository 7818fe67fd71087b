CREATE TABLE tblMiscellaneous (
    MiscellaneousID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    dt nvarchar(20) NULL,
    WMOCode bigint NOT NULL,
    FK_UserID bigint NULL,
    Username nvarchar(50) NULL,
    ReportTypeName nvarchar(50) NULL,
    MiscellaneousContent nvarchar(max) NULL,
    MiscellaneousDateTime datetime NOT NULL,
    SendingToSwitch bit NOT NULL DEFAULT 0,
    SentToSwitch bit NOT NULL DEFAULT 0,
    CONSTRAINT UQ_tblMiscellaneous_Report UNIQUE (WMOCode, ReportTypeName, dt)
)
