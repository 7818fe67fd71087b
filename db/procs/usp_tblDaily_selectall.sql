CREATE PROCEDURE usp_tblDaily_selectall
    @WMOCode nvarchar(10),
    @DateTime nvarchar(30)
AS
BEGIN
    SELECT * FROM tblDaily
    WHERE WMOCode = @WMOCode AND DATEDIFF(day, DateTimeMilady, CONVERT(datetime, @DateTime)) = 0
END
