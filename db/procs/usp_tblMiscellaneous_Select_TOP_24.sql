CREATE PROCEDURE usp_tblMiscellaneous_Select_TOP_24
AS
BEGIN
    SELECT TOP 24 MiscellaneousID, WMOCode, ISNULL(FK_UserID, 0) AS FK_UserID, ReportTypeName,
           MiscellaneousContent, MiscellaneousDateTime
    FROM tblMiscellaneous
    WHERE SendingToSwitch = 1 AND SentToSwitch = 0
    ORDER BY MiscellaneousDateTime DESC
END
