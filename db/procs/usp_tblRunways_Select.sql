CREATE PROCEDURE usp_tblRunways_Select
    @WMOCode nvarchar(10)
AS
BEGIN
    SELECT RunwayID, WMOCode, BandNo, Direction, ParallelID
    FROM tblRunways
    WHERE WMOCode = @WMOCode
    ORDER BY RunwayID
END
