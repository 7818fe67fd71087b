CREATE PROCEDURE usp_GetLoggerModuleIDByModuleName
    @ModulName nvarchar(50),
    @wmocode nvarchar(10)
AS
BEGIN
    SELECT LoggerModuleID
    FROM tblLoggerModules
    WHERE LoggerModuleName = @ModulName AND WMOCode = @wmocode
END
