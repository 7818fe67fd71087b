CREATE PROCEDURE usp_GetStationInfo_Load
    @wmocode nvarchar(10) = NULL
AS
BEGIN
    SELECT s.StationID, s.WMOCODE AS WMOCode, s.IKAOCode, s.StationName, s.GPSLongitude, s.GPSLatitude,
           s.GPSHeight, t.StationTypeName, c.TypeOfCommunicationName
    FROM tblStations s
    LEFT JOIN tblStationType t ON t.StationTypeID = s.FK_StationTypeID
    LEFT JOIN tblTypesOfCommunication c ON c.TypeOfCommunicationID = s.FK_TypeOfCommunicationID
    WHERE @wmocode IS NULL OR s.WMOCODE = @wmocode
END
