CREATE PROCEDURE usp_tblStations_Update_communication_byName
    @WMOCODE bigint,
    @TypeOfCommunication nvarchar(50)
AS
BEGIN
    UPDATE tblStations
    SET FK_TypeOfCommunicationID = (SELECT TOP 1 TypeOfCommunicationID FROM tblTypesOfCommunication WHERE TypeOfCommunicationName = @TypeOfCommunication)
    WHERE WMOCODE = @WMOCODE
END
