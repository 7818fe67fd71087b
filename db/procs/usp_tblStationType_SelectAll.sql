CREATE PROCEDURE usp_tblStationType_SelectAll
AS
BEGIN
    SELECT StationTypeID, StationTypeName
    FROM tblStationType
    ORDER BY StationTypeID
END
