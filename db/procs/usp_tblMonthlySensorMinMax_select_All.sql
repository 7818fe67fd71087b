CREATE PROCEDURE usp_tblMonthlySensorMinMax_select_All
    @aliasname nvarchar(50) = NULL
AS
BEGIN
    SELECT MonthlySensorMinMaxID, FK_tblJoinSensorType_LoggerModule, SensorAliasName, MonthNum, MonthlySensorMin, MonthlySensorMax
    FROM tblMonthlySensorMinMax
    WHERE @aliasname IS NULL OR SensorAliasName = @aliasname
    ORDER BY SensorAliasName, MonthNum
END
