CREATE PROCEDURE usp_tblRegions_InsertForOtherProvince
    @RegionName nvarchar(50)
AS
BEGIN
    -- A province's stations sit in one region named after the province.
    IF NOT EXISTS (SELECT RegionID FROM tblRegions WHERE RegionName = @RegionName)
        INSERT INTO tblRegions (RegionName, FK_ProvinceID)
        SELECT @RegionName, MAX(ProvinceID) FROM tblProvinces WHERE ProvinceName = @RegionName
END
