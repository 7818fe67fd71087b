CREATE PROCEDURE usp_GetUserAndGroup
AS
BEGIN
    -- Every group with its users (a group without users gives one row with no user).
    SELECT g.GroupID, g.GroupName, u.UserID, u.UserName
    FROM tblGroup g
    LEFT JOIN tblUser u ON u.FK_GroupID = g.GroupID
    ORDER BY g.GroupName, u.UserName
END
