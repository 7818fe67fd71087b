CREATE PROCEDURE usp_tblDaily_AVG_Climat_MoreDay_count
    @Month int,
    @wmocode nvarchar(10),
    @Year int,
    @Val float,
    @ParameterName nvarchar(50)
AS
BEGIN
    SELECT SUM(CASE WHEN AirTemperatureAvg = @Val THEN 1 ELSE 0 END) AS AirTemperatureAvgCount,
           SUM(CASE WHEN AirTemperatureMax >= @Val THEN 1 ELSE 0 END) AS AirTemperatureMaxcont,
           SUM(CASE WHEN AirTemperatureMin <= @Val THEN 1 ELSE 0 END) AS AirTemperatureMincount,
           SUM(CASE WHEN RainSum >= @Val THEN 1 ELSE 0 END) AS RainCount,
           SUM(CASE WHEN WSMax >= @Val THEN 1 ELSE 0 END) AS wsmaxCount
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @Year
END
