CREATE PROCEDURE usp_GetStationInfoByStationWMOCode
    @WMOCode bigint
AS
BEGIN
    SELECT * FROM tblStations WHERE WMOCODE = @WMOCode
END
