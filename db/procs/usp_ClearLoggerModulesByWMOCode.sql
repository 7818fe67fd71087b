CREATE PROCEDURE usp_ClearLoggerModulesByWMOCode
    @Ext bit = NULL,
    @WMOCode nvarchar(10) = NULL
AS
BEGIN
    -- Removes the modules (and their sensors) of the main logger (@Ext = 0) or of the extension
    -- set (@Ext = 1); 010 names the station instead.
    DELETE FROM tblJoinSensorType_LoggerModule
    WHERE FK_LoggerModuleID IN (SELECT LoggerModuleID FROM tblLoggerModules
                                WHERE (@Ext IS NULL OR ISNULL(Ext_Module, 0) = @Ext)
                                  AND (@WMOCode IS NULL OR WMOCode = @WMOCode))
    DELETE FROM tblLoggerModules
    WHERE (@Ext IS NULL OR ISNULL(Ext_Module, 0) = @Ext)
      AND (@WMOCode IS NULL OR WMOCode = @WMOCode)
END
