CREATE PROCEDURE usp_tblReports_Select_Today
    @WMOCode nvarchar(10),
    @REPORTTYPE nvarchar(50),
    @Today datetime
AS
BEGIN
    -- Reports of this type from yesterday and today that wait to be sent. Text reports come out as
    -- their bytes, BUFR reports as the BUFR message.
    SELECT ReportID, ISNULL(FK_UserID, 0) AS FK_UserID, Auto, ISNULL(ErrorContent, '') AS ErrorContent,
           ISNULL(BufrContent, CONVERT(varbinary(max), CONVERT(varchar(max), ReportContent))) AS ReportContent,
           ReportDateTime
    FROM tblReports
    WHERE WMOCode = @WMOCode AND ReportTypeName = @REPORTTYPE
      AND SendingToSwitch = 1 AND SentToSwitch = 0
      AND ReportDateTime >= DATEADD(day, -1, @Today)
    ORDER BY ReportDateTime
END
