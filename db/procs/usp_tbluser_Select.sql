CREATE PROCEDURE usp_tbluser_Select
AS
BEGIN
    SELECT UserID, UserName, UserPassword, UserEmail, UserMobile, UserTel, UserIP, UserPort, UserOnline,
           UserWelcomeMessage, IsAdmin, FK_GroupID
    FROM tblUser
    ORDER BY UserID
END
