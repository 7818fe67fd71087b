CREATE PROCEDURE usp_tblSamplings_Select_byFuncANDAliasNameANDMin
    @Aliasname nvarchar(50),
    @wmocode nvarchar(10),
    @Min int,
    @func nvarchar(10)
AS
BEGIN
    DECLARE @from datetime
    SET @from = DATEADD(minute, -@Min, GETDATE())
    IF @func = 'MAX'
        SELECT MAX(s.Value) AS val FROM tblSamplings s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.SampleDateTime >= @from
    ELSE IF @func = 'MIN'
        SELECT MIN(s.Value) AS val FROM tblSamplings s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.SampleDateTime >= @from
    ELSE IF @func = 'SUM'
        SELECT SUM(s.Value) AS val FROM tblSamplings s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.SampleDateTime >= @from
    ELSE IF @func = 'AVG'
        SELECT AVG(s.Value) AS val FROM tblSamplings s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.SampleDateTime >= @from
    ELSE
        SELECT TOP 1 s.Value AS val FROM tblSamplings s
        INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
        WHERE s.WMOCode = @wmocode AND j.SensorAliasName = @Aliasname AND s.SampleDateTime <= @from
        ORDER BY s.SampleDateTime DESC
END
