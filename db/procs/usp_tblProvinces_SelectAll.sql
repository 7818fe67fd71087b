CREATE PROCEDURE usp_tblProvinces_SelectAll
AS
BEGIN
    SELECT ProvinceID, ProvinceCode, ProvinceName, ProvinceName_Farsi
    FROM tblProvinces
    ORDER BY ProvinceName
END
