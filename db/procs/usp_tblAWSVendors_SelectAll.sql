CREATE PROCEDURE usp_tblAWSVendors_SelectAll
AS
BEGIN
    SELECT AWSVendorID, VendorName
    FROM tblAWSVendors
    ORDER BY AWSVendorID
END
