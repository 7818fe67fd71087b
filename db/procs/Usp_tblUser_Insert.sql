CREATE PROCEDURE Usp_tblUser_Insert
    @wmocode bigint = NULL,
    @Username nvarchar(50),
    @UserPassword nvarchar(50) = NULL,
    @UserEmail nvarchar(100) = NULL,
    @UserMobile nvarchar(50) = NULL,
    @UserTel nvarchar(50) = NULL,
    @UserIP nvarchar(50) = NULL,
    @Userport int = NULL,
    @GroupID bigint = NULL
AS
BEGIN
    INSERT INTO tblUser (WMOCode, UserName, UserPassword, UserEmail, UserMobile, UserTel, UserIP, UserPort, FK_GroupID)
    VALUES (@wmocode, @Username, @UserPassword, @UserEmail, @UserMobile, @UserTel, @UserIP, @Userport, @GroupID)
    SELECT SCOPE_IDENTITY() AS UserID
END
