CREATE TABLE tblRegions (
    RegionID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RegionName nvarchar(50) NOT NULL,
    FK_ProvinceID bigint NULL
)
