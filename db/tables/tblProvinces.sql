CREATE TABLE tblProvinces (
    ProvinceID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProvinceCode nvarchar(10) NULL,
    ProvinceName nvarchar(50) NOT NULL,
    ProvinceName_Farsi nvarchar(50) NULL
)
