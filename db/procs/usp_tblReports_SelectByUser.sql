CREATE PROCEDURE usp_tblReports_SelectByUser
    @Username nvarchar(50),
    @startsatetime datetime,
    @endsatetime datetime,
    @ReportTypeName nvarchar(50)
AS
BEGIN
    SELECT ReportContent, ReportID, ReportTypeName, ReportDateTime, SendingToSwitch, SentToSwitch, UserName, ErrorContent
    FROM tblReports
    WHERE (@Username = 'all' OR UserName = @Username) AND ReportTypeName = @ReportTypeName
      AND ReportDateTime >= @startsatetime AND ReportDateTime <= @endsatetime
    ORDER BY ReportDateTime DESC
END
