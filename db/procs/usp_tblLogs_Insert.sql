CREATE PROCEDURE usp_tblLogs_Insert
    @WMOCode nvarchar(10),
    @DateTime datetime,
    @ComponentName nvarchar(100),
    @LogSubjectName nvarchar(100),
    @LogTypeName nvarchar(50),
    @Description nvarchar(max)
AS
BEGIN
    INSERT INTO tblLogs (WMOCode, DateTime, ComponentName, LogSubjectName, LogTypeName, Description)
    VALUES (@WMOCode, @DateTime, @ComponentName, @LogSubjectName, @LogTypeName, @Description)
END
