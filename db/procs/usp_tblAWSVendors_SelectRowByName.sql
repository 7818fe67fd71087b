CREATE PROCEDURE usp_tblAWSVendors_SelectRowByName
    @VendorName nvarchar(50)
AS
BEGIN
    SELECT AWSVendorID, VendorName
    FROM tblAWSVendors
    WHERE VendorName = @VendorName
END
