CREATE TABLE tblUser (
    UserID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FK_GroupID bigint NULL,
    WMOCode bigint NULL,
    UserName nvarchar(50) NOT NULL CONSTRAINT UQ_tblUser_UserName UNIQUE,
    UserPassword nvarchar(50) NULL,
    UserEmail nvarchar(100) NULL,
    UserMobile nvarchar(50) NULL,
    UserTel nvarchar(50) NULL,
    UserIP nvarchar(50) NULL,
    UserPort int NULL,
    IsAdmin bit NOT NULL DEFAULT 0,
    UserOnline bit NOT NULL DEFAULT 0,
    IsFirstTime bit NOT NULL DEFAULT 1,
    UserWelcomeMessage nvarchar(500) NULL
)
GO
INSERT INTO tblUser (FK_GroupID, UserName, UserPassword, IsAdmin) VALUES (1, N'Administrator', N'admin', 1)
GO
