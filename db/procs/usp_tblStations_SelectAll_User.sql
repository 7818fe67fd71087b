CREATE PROCEDURE usp_tblStations_SelectAll_User
    @wmocode bigint
AS
BEGIN
    SELECT StationID, WMOCODE AS WMOCode, StationName
    FROM tblStations
    WHERE WMOCODE = @wmocode
END
