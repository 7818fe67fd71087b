CREATE PROCEDURE usp_tblProvinces_Insert
    @ProvinceName nvarchar(50),
    @ProvinceID bigint = NULL,
    @ProvinceCode nvarchar(10) = NULL,
    @ProvinceName_Farsi nvarchar(50) = NULL
AS
BEGIN
    -- The province list file gives each province its ID; without one the next free ID is used.
    IF @ProvinceID IS NULL
        SELECT @ProvinceID = ISNULL(MAX(ProvinceID), 0) + 1 FROM tblProvinces
    INSERT INTO tblProvinces (ProvinceID, ProvinceCode, ProvinceName, ProvinceName_Farsi)
    VALUES (@ProvinceID, @ProvinceCode, @ProvinceName, @ProvinceName_Farsi)
    SELECT @ProvinceID AS ProvinceID
END
