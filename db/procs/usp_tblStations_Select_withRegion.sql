CREATE PROCEDURE usp_tblStations_Select_withRegion
    @WMOCode bigint
AS
BEGIN
    SELECT s.StationID, s.WMOCODE AS WMOCode, s.IKAOCode, s.StationName, s.GPSLongitude, s.GPSLatitude, s.GPSHeight,
           s.Password, s.Address, s.PhoneNo, s.CellPhone, s.IP, s.Port, s.AdminName, s.AdminPhone, s.DataFolderAddress,
           s.XCoordination, s.YCoordination, s.FK_RegionID, s.FK_TypeOfCommunicationID, s.FK_StationTypeID,
           s.IssendingMetaData, s.IsSendingStandardReports, s.IsSendingSynopMetar, s.IsFirstConfigChanged, s.Comment,
           s.PicAdd, s.Active, r.RegionName, p.ProvinceName, ISNULL(p.ProvinceCode, s.ProvinceCode) AS ProvinceCode
    FROM tblStations s
    LEFT JOIN tblRegions r ON r.RegionID = s.FK_RegionID
    LEFT JOIN tblProvinces p ON p.ProvinceID = r.FK_ProvinceID
    WHERE s.WMOCODE = @WMOCode
END
