CREATE PROCEDURE usp_tblTypesOfCommunication_Insert
    @TypeOfCommunicationName nvarchar(50)
AS
BEGIN
    IF NOT EXISTS (SELECT TypeOfCommunicationID FROM tblTypesOfCommunication WHERE TypeOfCommunicationName = @TypeOfCommunicationName)
        INSERT INTO tblTypesOfCommunication (TypeOfCommunicationName) VALUES (@TypeOfCommunicationName)
END
