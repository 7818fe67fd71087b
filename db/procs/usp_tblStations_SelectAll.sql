CREATE PROCEDURE usp_tblStations_SelectAll
AS
BEGIN
    SELECT StationID, WMOCODE AS WMOCode, StationName, IKAOCode, Active
    FROM tblStations
    ORDER BY StationName
END
