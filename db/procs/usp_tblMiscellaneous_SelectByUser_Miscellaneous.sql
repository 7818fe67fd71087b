CREATE PROCEDURE usp_tblMiscellaneous_SelectByUser_Miscellaneous
    @Username nvarchar(50),
    @startsatetime datetime,
    @endsatetime datetime,
    @ReportTypeName nvarchar(50)
AS
BEGIN
    SELECT MiscellaneousContent, MiscellaneousID, ReportTypeName, MiscellaneousDateTime, SendingToSwitch, SentToSwitch, Username
    FROM tblMiscellaneous
    WHERE (@Username = 'all' OR Username = @Username) AND ReportTypeName = @ReportTypeName
      AND MiscellaneousDateTime >= @startsatetime AND MiscellaneousDateTime <= @endsatetime
    ORDER BY MiscellaneousDateTime DESC
END
