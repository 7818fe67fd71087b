CREATE PROCEDURE usp_tblStations_InsertforOTherProvince
    @WMOCODE bigint,
    @IKAOCode nvarchar(10) = NULL,
    @StationName nvarchar(100) = NULL,
    @GPSLongitude nvarchar(20) = NULL,
    @GPSLatitude nvarchar(20) = NULL,
    @GPSHeight float = NULL,
    @Password nvarchar(50) = NULL,
    @FK_RegionID bigint = NULL,
    @FK_TypeOfCommunicationID bigint = NULL,
    @FK_StationTypeID bigint = NULL,
    @Active bit = 1
AS
BEGIN
    INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, Password, FK_RegionID,
        FK_TypeOfCommunicationID, FK_StationTypeID, Active)
    VALUES (@WMOCODE, @IKAOCode, @StationName, @GPSLongitude, @GPSLatitude, @GPSHeight, @Password, @FK_RegionID,
        @FK_TypeOfCommunicationID, @FK_StationTypeID, @Active)
    SELECT SCOPE_IDENTITY() AS StationID
END
