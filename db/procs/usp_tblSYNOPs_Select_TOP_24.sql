CREATE PROCEDURE usp_tblSYNOPs_Select_TOP_24
    @WMOCode bigint
AS
BEGIN
    SELECT TOP 24 ReportID AS SYNOPID, WMOCode, ReportContent AS SYNOPContent, ReportDateTime AS SYNOPDateTime,
           SendingToSwitch, SentToSwitch, UserName, Auto
    FROM tblReports
    WHERE WMOCode = @WMOCode AND ReportTypeName = 'SYNOP'
    ORDER BY ReportDateTime DESC
END
