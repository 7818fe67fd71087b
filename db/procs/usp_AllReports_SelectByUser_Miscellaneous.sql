CREATE PROCEDURE usp_AllReports_SelectByUser_Miscellaneous
    @Username nvarchar(50),
    @startsatetime datetime,
    @endsatetime datetime
AS
BEGIN
    SELECT MiscellaneousContent, MiscellaneousID, ReportTypeName, MiscellaneousDateTime, SendingToSwitch, SentToSwitch, Username
    FROM tblMiscellaneous
    WHERE (@Username = 'all' OR Username = @Username) AND MiscellaneousDateTime >= @startsatetime AND MiscellaneousDateTime <= @endsatetime
    ORDER BY MiscellaneousDateTime DESC
END
