CREATE PROCEDURE usp_tblStations_Insert
    @WMOCODE bigint,
    @IKAOCode nvarchar(10) = NULL,
    @StationName nvarchar(100) = NULL,
    @GPSLongitude nvarchar(20) = NULL,
    @GPSLatitude nvarchar(20) = NULL,
    @GPSHeight float = NULL,
    @Password nvarchar(50) = NULL,
    @Address nvarchar(200) = NULL,
    @PhoneNo nvarchar(50) = NULL,
    @CellPhone nvarchar(50) = NULL,
    @IP nvarchar(50) = NULL,
    @Port int = NULL,
    @AdminName nvarchar(100) = NULL,
    @AdminPhone nvarchar(50) = NULL,
    @DataFolderAddress nvarchar(260) = NULL,
    @XCoordination float = NULL,
    @YCoordination float = NULL,
    @FK_RegionID bigint = NULL,
    @FK_TypeOfCommunicationID bigint = NULL,
    @IssendingMetaData bit = 0,
    @IsSendingStandardReports bit = 0,
    @IsSendingSynopMetar bit = 0,
    @IsFirstConfigChanged bit = 0,
    @Comment nvarchar(500) = NULL,
    @PicAdd nvarchar(260) = NULL,
    @FK_StationTypeID bigint = NULL,
    @Active bit = 1
AS
BEGIN
    INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, Password, Address, PhoneNo,
        CellPhone, IP, Port, AdminName, AdminPhone, DataFolderAddress, XCoordination, YCoordination, FK_RegionID,
        FK_TypeOfCommunicationID, IssendingMetaData, IsSendingStandardReports, IsSendingSynopMetar, IsFirstConfigChanged,
        Comment, PicAdd, FK_StationTypeID, Active)
    VALUES (@WMOCODE, @IKAOCode, @StationName, @GPSLongitude, @GPSLatitude, @GPSHeight, @Password, @Address, @PhoneNo,
        @CellPhone, @IP, @Port, @AdminName, @AdminPhone, @DataFolderAddress, @XCoordination, @YCoordination, @FK_RegionID,
        @FK_TypeOfCommunicationID, @IssendingMetaData, @IsSendingStandardReports, @IsSendingSynopMetar, @IsFirstConfigChanged,
        @Comment, @PicAdd, @FK_StationTypeID, @Active)
    SELECT SCOPE_IDENTITY() AS StationID
END
