CREATE PROCEDURE usp_tblStations_Update_communication
    @WMOCODE bigint,
    @FK_TypeOfCommunicationID bigint
AS
BEGIN
    UPDATE tblStations SET FK_TypeOfCommunicationID = @FK_TypeOfCommunicationID WHERE WMOCODE = @WMOCODE
END
