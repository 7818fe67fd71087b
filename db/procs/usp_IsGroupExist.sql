CREATE PROCEDURE usp_IsGroupExist
    @GroupName nvarchar(50)
AS
BEGIN
    SELECT GroupID FROM tblGroup WHERE GroupName = @GroupName
END
