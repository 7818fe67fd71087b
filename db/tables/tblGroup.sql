CREATE TABLE tblGroup (
    GroupID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GroupName nvarchar(50) NOT NULL CONSTRAINT UQ_tblGroup_GroupName UNIQUE,
    GroupRights int NOT NULL DEFAULT 0,
    GroupWelcomeMessage nvarchar(500) NULL
)
GO
INSERT INTO tblGroup (GroupName, GroupRights) VALUES (N'Administrator', -1)
GO
