CREATE PROCEDURE usp_tblRegions_SelectAll_ByProvincecode
    @ProvinceCode nvarchar(10)
AS
BEGIN
    SELECT r.RegionID, r.RegionName, r.FK_ProvinceID
    FROM tblRegions r
    INNER JOIN tblProvinces p ON p.ProvinceID = r.FK_ProvinceID
    WHERE p.ProvinceCode = @ProvinceCode
    ORDER BY r.RegionID
END
