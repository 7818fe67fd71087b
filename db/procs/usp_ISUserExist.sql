CREATE PROCEDURE usp_ISUserExist
    @GroupID bigint,
    @Username nvarchar(50)
AS
BEGIN
    -- User names are unique over all groups, so a name taken in any group counts.
    SELECT UserID FROM tblUser WHERE UserName = @Username
END
