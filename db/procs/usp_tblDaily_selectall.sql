CREATE PROCEDURE usp_tblDaily_selectall
    @WMOCode nvarchar(10),
    @DateTime nvarchar(30)
AS
BEGIN
    SELECT * FROM tblDaily
    WHERE WMOCode = @WMOCode AND DateTimeMilady >= CONVERT(datetime, @DateTime) AND DateTimeMilady < DATEADD(day, 1, CONVERT(datetime, @DateTime))
END
