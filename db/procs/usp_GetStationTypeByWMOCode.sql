CREATE PROCEDURE usp_GetStationTypeByWMOCode
    @WMOCode bigint
AS
BEGIN
    SELECT t.StationTypeID, t.StationTypeName
    FROM tblStations s
    INNER JOIN tblStationType t ON t.StationTypeID = s.FK_StationTypeID
    WHERE s.WMOCODE = @WMOCode
END
