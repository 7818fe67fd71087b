CREATE PROCEDURE usp_GetStationNameByWMOCODE
    @WMOCODE bigint,
    @stationName nvarchar(100)
AS
BEGIN
    -- A station with this code or this name already exists.
    SELECT TOP 1 StationName FROM tblStations WHERE WMOCODE = @WMOCODE OR StationName = @stationName
END
