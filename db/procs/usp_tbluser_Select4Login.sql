CREATE PROCEDURE usp_tbluser_Select4Login
    @Username nvarchar(50),
    @userPassword nvarchar(50)
AS
BEGIN
    SELECT u.UserID, u.UserName AS Username, g.GroupName, g.GroupRights, u.FK_GroupID
    FROM tblUser u
    LEFT JOIN tblGroup g ON g.GroupID = u.FK_GroupID
    WHERE u.UserName = @Username AND u.UserPassword = @userPassword
END
