CREATE PROCEDURE usp_tblStations_UpdateRegionID
    @RegionID bigint,
    @ProvinceCode nvarchar(10)
AS
BEGIN
    -- The stations of a province go to the given region.
    UPDATE tblStations SET FK_RegionID = @RegionID WHERE ProvinceCode = @ProvinceCode
END
