CREATE PROCEDURE usp_GetStationLocatin
    @wmocode bigint
AS
BEGIN
    SELECT GPSLatitude, GPSLongitude, GPSHeight FROM tblStations WHERE WMOCODE = @wmocode
END
