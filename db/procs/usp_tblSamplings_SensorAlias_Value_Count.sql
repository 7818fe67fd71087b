CREATE PROCEDURE usp_tblSamplings_SensorAlias_Value_Count
    @WMOCode nvarchar(10),
    @SenAliasName nvarchar(50),
    @MonthNum int,
    @year int,
    @Value float
AS
BEGIN
    SELECT DATEPART(day, s.SampleDateTime) AS DayNum, MAX(s.Value) AS Value
    FROM tblSamplings s
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = s.Fk_JoinSensorType_LoggerModuleID
    WHERE s.WMOCode = @WMOCode AND j.SensorAliasName = @SenAliasName AND DATEPART(month, s.SampleDateTime) = @MonthNum AND DATEPART(year, s.SampleDateTime) = @year AND s.Value > @Value
    GROUP BY DATEPART(day, s.SampleDateTime)
END
