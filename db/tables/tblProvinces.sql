CREATE TABLE tblProvinces (
    ProvinceID bigint NOT NULL PRIMARY KEY,
    ProvinceCode nvarchar(10) NULL,
    ProvinceName nvarchar(50) NOT NULL,
    ProvinceName_Farsi nvarchar(50) NULL
)
