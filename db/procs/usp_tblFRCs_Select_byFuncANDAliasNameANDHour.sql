CREATE PROCEDURE usp_tblFRCs_Select_byFuncANDAliasNameANDHour
    @Aliasname nvarchar(50),
    @wmocode nvarchar(10),
    @hour int,
    @func nvarchar(10)
AS
BEGIN
    DECLARE @from datetime
    SET @from = DATEADD(hour, -@hour, GETDATE())
    IF @func = 'MAX'
        SELECT MAX(s.Value) AS val FROM tblFRC s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.FRCDateTime >= @from
    ELSE IF @func = 'MIN'
        SELECT MIN(s.Value) AS val FROM tblFRC s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.FRCDateTime >= @from
    ELSE IF @func = 'SUM'
        SELECT SUM(s.Value) AS val FROM tblFRC s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.FRCDateTime >= @from
    ELSE IF @func = 'AVG'
        SELECT AVG(s.Value) AS val FROM tblFRC s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.FRCDateTime >= @from
    ELSE
        SELECT TOP 1 s.Value AS val FROM tblFRC s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.FRCDateTime <= @from
        ORDER BY s.FRCDateTime DESC
END
