CREATE PROCEDURE usp_tblReports_Select_TOP_24
    @WMOCode bigint,
    @REPORTTYPE nvarchar(50)
AS
BEGIN
    SELECT TOP 24 ReportID, ISNULL(FK_UserID, 0) AS FK_UserID, Auto, ISNULL(ErrorContent, '') AS ErrorContent,
           ReportTypeName, ReportContent, BufrContent, ReportDateTime, SendingToSwitch, SentToSwitch
    FROM tblReports
    WHERE WMOCode = @WMOCode AND ReportTypeName = @REPORTTYPE
    ORDER BY ReportDateTime DESC
END
