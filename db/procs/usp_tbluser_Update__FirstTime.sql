CREATE PROCEDURE usp_tbluser_Update__FirstTime
    @wmocode bigint,
    @UserID bigint
AS
BEGIN
    UPDATE tblUser SET IsFirstTime = 0, WMOCode = @wmocode WHERE UserID = @UserID
END
