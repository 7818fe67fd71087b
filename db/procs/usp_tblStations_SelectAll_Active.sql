CREATE PROCEDURE usp_tblStations_SelectAll_Active
AS
BEGIN
    SELECT StationID, WMOCODE AS WMOCode, StationName
    FROM tblStations
    WHERE Active = 1
    ORDER BY StationName
END
