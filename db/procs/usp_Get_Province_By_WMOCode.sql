CREATE PROCEDURE usp_Get_Province_By_WMOCode
    @wmocode bigint
AS
BEGIN
    SELECT ISNULL(p.ProvinceCode, s.ProvinceCode) AS ProvinceCode, p.ProvinceName, r.RegionName
    FROM tblStations s
    LEFT JOIN tblRegions r ON r.RegionID = s.FK_RegionID
    LEFT JOIN tblProvinces p ON p.ProvinceID = r.FK_ProvinceID
    WHERE s.WMOCODE = @wmocode
END
