CREATE TABLE tblLogs (
    LogID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WMOCode bigint NULL,
    ComponentName nvarchar(100) NULL,
    LogSubjectName nvarchar(100) NULL,
    DateTime datetime NULL,
    LogTypeName nvarchar(50) NULL,
    Description nvarchar(max) NULL
)
