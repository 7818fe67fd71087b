CREATE PROCEDURE usp_AllReports_SelectByUser
    @Username nvarchar(50),
    @startsatetime datetime,
    @endsatetime datetime
AS
BEGIN
    SELECT ReportContent, ReportID, ReportTypeName, ReportDateTime, SendingToSwitch, SentToSwitch, UserName, ErrorContent
    FROM tblReports
    WHERE (@Username = 'all' OR UserName = @Username) AND ReportDateTime >= @startsatetime AND ReportDateTime <= @endsatetime
    ORDER BY ReportDateTime DESC
END
