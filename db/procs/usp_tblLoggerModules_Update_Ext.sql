CREATE PROCEDURE usp_tblLoggerModules_Update_Ext
AS
BEGIN
    UPDATE tblLoggerModules SET Ext_Module = 0
END
