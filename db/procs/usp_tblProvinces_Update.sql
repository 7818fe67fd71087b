CREATE PROCEDURE usp_tblProvinces_Update
    @ProvinceName nvarchar(50),
    @ProvinceID bigint = NULL,
    @ProvinceCode nvarchar(10) = NULL,
    @ProvinceName_Farsi nvarchar(50) = NULL
AS
BEGIN
    -- By ID when the caller gives one, else the name of the province with that code.
    IF @ProvinceID IS NULL
        UPDATE tblProvinces SET ProvinceName = @ProvinceName WHERE ProvinceCode = @ProvinceCode
    ELSE
        UPDATE tblProvinces
        SET ProvinceName = @ProvinceName, ProvinceCode = @ProvinceCode, ProvinceName_Farsi = ISNULL(@ProvinceName_Farsi, ProvinceName_Farsi)
        WHERE ProvinceID = @ProvinceID
END
