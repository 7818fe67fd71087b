CREATE PROCEDURE usp_tblSchedule_Delete
AS
BEGIN
    -- Clears the list of communication media before the schedule form stores its list again
    -- (usp_tblTypesOfCommunication_Insert); a medium a station still uses stays.
    DELETE FROM tblTypesOfCommunication
    WHERE TypeOfCommunicationID NOT IN (SELECT FK_TypeOfCommunicationID FROM tblStations WHERE FK_TypeOfCommunicationID IS NOT NULL)
END
