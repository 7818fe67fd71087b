CREATE PROCEDURE usp_tblProvinces_SelectRow
    @ProvinceID bigint
AS
BEGIN
    SELECT ProvinceID, ProvinceCode, ProvinceName, ProvinceName_Farsi
    FROM tblProvinces
    WHERE ProvinceID = @ProvinceID
END
