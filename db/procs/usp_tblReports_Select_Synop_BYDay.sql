CREATE PROCEDURE usp_tblReports_Select_Synop_BYDay
    @Wmocode bigint,
    @datetime datetime
AS
BEGIN
    SELECT ReportID, ReportContent AS Synop, ReportDateTime
    FROM tblReports
    WHERE WMOCode = @Wmocode AND ReportTypeName = N'SYNOP'
      AND CONVERT(date, ReportDateTime) = CONVERT(date, @datetime)
    ORDER BY ReportID
END
