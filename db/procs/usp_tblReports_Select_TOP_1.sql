CREATE PROCEDURE usp_tblReports_Select_TOP_1
    @WMOCode bigint
AS
BEGIN
    SELECT TOP 1 ReportID, ReportTypeName, ReportContent AS ReportContents, ReportDateTime
    FROM tblReports
    WHERE WMOCode = @WMOCode
    ORDER BY ReportDateTime DESC
END
