CREATE PROCEDURE usp_tblGroup_SelectRow
    @GroupID bigint
AS
BEGIN
    -- Callers read the welcome message as the third column.
    SELECT GroupName, GroupRights, GroupWelcomeMessage, GroupID FROM tblGroup WHERE GroupID = @GroupID
END
