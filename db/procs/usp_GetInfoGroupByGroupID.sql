CREATE PROCEDURE usp_GetInfoGroupByGroupID
    @GroupID bigint
AS
BEGIN
    SELECT GroupID, GroupName, GroupRights, GroupWelcomeMessage FROM tblGroup WHERE GroupID = @GroupID
END
