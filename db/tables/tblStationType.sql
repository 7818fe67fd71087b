CREATE TABLE tblStationType (
    StationTypeID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StationTypeName nvarchar(50) NOT NULL
)
GO
INSERT INTO tblStationType (StationTypeName) VALUES (N'Synoptic')
INSERT INTO tblStationType (StationTypeName) VALUES (N'Buoy')
GO
