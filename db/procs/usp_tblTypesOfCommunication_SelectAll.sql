CREATE PROCEDURE usp_tblTypesOfCommunication_SelectAll
AS
BEGIN
    SELECT TypeOfCommunicationID, TypeOfCommunicationName
    FROM tblTypesOfCommunication
    ORDER BY TypeOfCommunicationID
END
