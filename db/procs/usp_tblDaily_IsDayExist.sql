CREATE PROCEDURE usp_tblDaily_IsDayExist
    @strDate nvarchar(30),
    @WMOCode bigint
AS
BEGIN
    SELECT COUNT(*) AS count
    FROM tblDaily
    WHERE WMOCode = @WMOCode AND DATEDIFF(day, DateTimeMilady, CONVERT(datetime, @strDate)) = 0
END
