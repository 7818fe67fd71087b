CREATE PROCEDURE usp_AllReports_Automatic
    @Username nvarchar(50),
    @startsatetime datetime,
    @endsatetime datetime,
    @ReportTypeName nvarchar(50) = NULL
AS
BEGIN
    -- The reports the services made by themselves; all types when no type (or "-") is given.
    SELECT ReportContent, ReportID, ReportTypeName, ReportDateTime, SendingToSwitch, SentToSwitch, UserName, ErrorContent
    FROM tblReports
    WHERE Auto = 1 AND ReportDateTime >= @startsatetime AND ReportDateTime <= @endsatetime
      AND (@ReportTypeName IS NULL OR @ReportTypeName = '-' OR ReportTypeName = @ReportTypeName)
    ORDER BY ReportDateTime DESC
END
