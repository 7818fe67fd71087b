CREATE PROCEDURE usp_tblStations_Select_By_Province
    @ProvinceName nvarchar(50)
AS
BEGIN
    SELECT s.StationID, s.WMOCODE AS WMOCode, s.StationName
    FROM tblStations s
    INNER JOIN tblRegions r ON r.RegionID = s.FK_RegionID
    INNER JOIN tblProvinces p ON p.ProvinceID = r.FK_ProvinceID
    WHERE p.ProvinceName = @ProvinceName
    ORDER BY s.StationName
END
