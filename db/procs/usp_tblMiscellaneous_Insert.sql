CREATE PROCEDURE usp_tblMiscellaneous_Insert
    @dt nvarchar(20),
    @WMOCode bigint,
    @MiscellaneousContent nvarchar(max),
    @MiscellaneousDateTime datetime,
    @SendingToSwitch bit,
    @SentToSwitch bit,
    @Username nvarchar(50),
    @StandardTypename nvarchar(50)
AS
BEGIN
    -- A report typed in the simple editor. The same report (station, type, dt) stored twice breaks
    -- the unique key UQ_tblMiscellaneous_Report.
    INSERT INTO tblMiscellaneous (dt, WMOCode, FK_UserID, Username, ReportTypeName, MiscellaneousContent, MiscellaneousDateTime, SendingToSwitch, SentToSwitch)
    SELECT @dt, @WMOCode, MAX(UserID), @Username, @StandardTypename, @MiscellaneousContent, @MiscellaneousDateTime, @SendingToSwitch, @SentToSwitch
    FROM tblUser WHERE UserName = @Username
END
