CREATE PROCEDURE usp_GetInfoUserByGroupIDAndUserName
    @FK_GroupID bigint,
    @Username nvarchar(50)
AS
BEGIN
    SELECT UserID, FK_GroupID, UserName, UserPassword, UserEmail, UserMobile, UserTel, UserIP, UserPort
    FROM tblUser
    WHERE FK_GroupID = @FK_GroupID AND UserName = @Username
END
