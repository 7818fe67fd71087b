CREATE PROCEDURE usp_tblGroup_Update
    @GroupID bigint,
    @GroupName nvarchar(50),
    @GroupWelcomeMessage nvarchar(500) = NULL,
    @GroupRights int = 0
AS
BEGIN
    UPDATE tblGroup SET GroupName = @GroupName, GroupWelcomeMessage = @GroupWelcomeMessage, GroupRights = @GroupRights
    WHERE GroupID = @GroupID
END
