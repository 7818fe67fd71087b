CREATE PROCEDURE usp_tblDaily_AVG_Climat_MoreDay
    @Month int,
    @wmocode nvarchar(10),
    @Year int,
    @Val float,
    @ParameterName nvarchar(50)
AS
BEGIN
    SELECT SUM(CASE WHEN RainSum >= @Val THEN 1 ELSE 0 END) AS RainSum,
           SUM(CASE WHEN RainSum >= @Val THEN 1 ELSE 0 END) AS RainSumCount,
           SUM(CASE WHEN WSMax >= @Val THEN 1 ELSE 0 END) AS wsmaxCount,
           SUM(CASE WHEN AirTemperatureMin < @Val THEN 1 ELSE 0 END) AS AirTemperatureMinMIN,
           SUM(CASE WHEN AirTemperatureMax < @Val THEN 1 ELSE 0 END) AS AirTemperatureMaxMAX
    FROM tblDaily
    WHERE WMOCode = @wmocode AND DATEPART(month, DateTimeMilady) = @Month AND DATEPART(year, DateTimeMilady) = @Year
END
