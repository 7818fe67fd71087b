CREATE PROCEDURE usp_tblStations_SelectRowByWMOCode
    @WMOCode nvarchar(10)
AS
BEGIN
    SELECT StationID, WMOCODE AS WMOCode, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, PicAdd,
           FK_TypeOfCommunicationID, FK_StationTypeID, ProvinceCode, Active, IP, Port
    FROM tblStations
    WHERE WMOCODE = @WMOCode
END
