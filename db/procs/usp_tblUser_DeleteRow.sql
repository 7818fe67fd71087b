CREATE PROCEDURE usp_tblUser_DeleteRow
    @FK_GroupID bigint,
    @Username nvarchar(50)
AS
BEGIN
    DELETE FROM tblUser WHERE FK_GroupID = @FK_GroupID AND UserName = @Username
END
