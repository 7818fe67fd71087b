CREATE PROCEDURE usp_tblStations_updateforOTherProvince
    @WMOCODE bigint,
    @IKAOCode nvarchar(10) = NULL,
    @StationName nvarchar(100) = NULL,
    @GPSLongitude nvarchar(20) = NULL,
    @GPSLatitude nvarchar(20) = NULL,
    @GPSHeight float = NULL,
    @Password nvarchar(50) = NULL,
    @FK_TypeOfCommunicationID bigint = NULL,
    @FK_StationTypeID bigint = NULL,
    @Active bit = 1
AS
BEGIN
    UPDATE tblStations
    SET IKAOCode = @IKAOCode, StationName = @StationName, GPSLongitude = @GPSLongitude, GPSLatitude = @GPSLatitude,
        GPSHeight = @GPSHeight, Password = @Password, FK_TypeOfCommunicationID = @FK_TypeOfCommunicationID,
        FK_StationTypeID = @FK_StationTypeID, Active = @Active
    WHERE WMOCODE = @WMOCODE
    SELECT StationID FROM tblStations WHERE WMOCODE = @WMOCODE
END
