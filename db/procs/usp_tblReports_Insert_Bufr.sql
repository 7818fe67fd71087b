CREATE PROCEDURE usp_tblReports_Insert_Bufr
    @wmocode bigint,
    @dt nvarchar(20),
    @ReportTypeName nvarchar(50),
    @FK_StationID bigint,
    @BufrContent varbinary(max),
    @ReportDateTime datetime,
    @SendingToSwitch bit,
    @SentToSwitch bit,
    @UserName nvarchar(50),
    @Auto bit,
    @ErrorContent nvarchar(max)
AS
BEGIN
    -- A report is known by its WMO code, the two-digit number of its type and its dt text, so the
    -- same report stored twice breaks the primary key.
    DECLARE @ReportID nvarchar(50)
    DECLARE @TypeID int
    DECLARE @UserID bigint
    SELECT @TypeID = ReportTypeID FROM tblReportTypes WHERE ReportTypeName = @ReportTypeName
    SELECT @UserID = UserID FROM tblUser WHERE UserName = @UserName
    SET @ReportID = CONCAT(@wmocode, RIGHT(CONCAT('0', @TypeID), 2), @dt)
    INSERT INTO tblReports (ReportID, WMOCode, dt, ReportTypeName, FK_StationID, FK_UserID, UserName, BufrContent, ReportDateTime, SendingToSwitch, SentToSwitch, Auto, ErrorContent)
    VALUES (@ReportID, @wmocode, @dt, @ReportTypeName, @FK_StationID, @UserID, @UserName, @BufrContent, @ReportDateTime, @SendingToSwitch, @SentToSwitch, @Auto, @ErrorContent)
    SELECT @ReportID AS ReportID
END
