CREATE PROCEDURE usp_tblReports_Update_SomeSynops
    @id nvarchar(50),
    @idnew nvarchar(50),
    @wmocode bigint,
    @ReportTypeName nvarchar(50),
    @FK_StationID bigint,
    @ReportContent nvarchar(max),
    @ReportDateTime datetime,
    @SendingToSwitch bit,
    @SentToSwitch bit,
    @UserName nvarchar(50),
    @Auto bit,
    @ErrorContent nvarchar(max)
AS
BEGIN
    UPDATE tblReports
    SET ReportID = @idnew, WMOCode = @wmocode, dt = SUBSTRING(@idnew, 8, 20), ReportTypeName = @ReportTypeName,
        FK_StationID = @FK_StationID, ReportContent = @ReportContent, ReportDateTime = @ReportDateTime,
        SendingToSwitch = @SendingToSwitch, SentToSwitch = @SentToSwitch, UserName = @UserName,
        FK_UserID = (SELECT UserID FROM tblUser WHERE UserName = @UserName), Auto = @Auto, ErrorContent = @ErrorContent
    WHERE ReportID = @id
END
