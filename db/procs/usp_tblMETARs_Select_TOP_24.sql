CREATE PROCEDURE usp_tblMETARs_Select_TOP_24
    @WMOCode bigint
AS
BEGIN
    SELECT TOP 24 ReportID AS METARID, WMOCode, ReportContent AS METARContent, ReportDateTime AS METARDateTime,
           SendingToSwitch, SentToSwitch, UserName, Auto
    FROM tblReports
    WHERE WMOCode = @WMOCode AND ReportTypeName = 'METAR'
    ORDER BY ReportDateTime DESC
END
