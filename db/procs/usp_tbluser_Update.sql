CREATE PROCEDURE usp_tbluser_Update
    @UserID bigint,
    @Username nvarchar(50),
    @UserPassword nvarchar(50) = NULL,
    @UserEmail nvarchar(100) = NULL,
    @UserMobile nvarchar(50) = NULL,
    @UserTel nvarchar(50) = NULL,
    @UserIP nvarchar(50) = NULL,
    @Userport int = NULL
AS
BEGIN
    UPDATE tblUser
    SET UserName = @Username, UserPassword = @UserPassword, UserEmail = @UserEmail, UserMobile = @UserMobile,
        UserTel = @UserTel, UserIP = @UserIP, UserPort = @Userport
    WHERE UserID = @UserID
END
