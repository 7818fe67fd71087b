CREATE TABLE tblAWSVendors (
    AWSVendorID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    VendorName nvarchar(50) NOT NULL
)
GO
INSERT INTO tblAWSVendors (VendorName) VALUES (N'Lordabex')
INSERT INTO tblAWSVendors (VendorName) VALUES (N'VAISALA')
INSERT INTO tblAWSVendors (VendorName) VALUES (N'LAMBRECHT')
INSERT INTO tblAWSVendors (VendorName) VALUES (N'THIES')
GO
