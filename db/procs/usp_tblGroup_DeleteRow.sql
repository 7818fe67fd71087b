CREATE PROCEDURE usp_tblGroup_DeleteRow
    @GroupID bigint
AS
BEGIN
    DELETE FROM tblUser WHERE FK_GroupID = @GroupID
    DELETE FROM tblGroup WHERE GroupID = @GroupID
END
