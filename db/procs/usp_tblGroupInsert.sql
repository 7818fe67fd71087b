CREATE PROCEDURE usp_tblGroupInsert
    @GroupName nvarchar(50),
    @GroupWelcomeMessage nvarchar(500) = NULL,
    @GroupRights int = 0
AS
BEGIN
    INSERT INTO tblGroup (GroupName, GroupWelcomeMessage, GroupRights) VALUES (@GroupName, @GroupWelcomeMessage, @GroupRights)
    SELECT SCOPE_IDENTITY() AS GroupID
END
