CREATE PROCEDURE usp_tblStations_Update
    @stationID bigint = NULL,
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
    -- Called with only @WMOCODE and @GPSHeight to set a station's height.
    IF @stationID IS NULL
    BEGIN
        UPDATE tblStations SET GPSHeight = @GPSHeight WHERE WMOCODE = @WMOCODE
        RETURN
    END
    UPDATE tblStations
    SET WMOCODE = @WMOCODE, IKAOCode = @IKAOCode, StationName = @StationName, GPSLongitude = @GPSLongitude,
        GPSLatitude = @GPSLatitude, GPSHeight = @GPSHeight, Password = @Password, Address = @Address, PhoneNo = @PhoneNo,
        CellPhone = @CellPhone, IP = @IP, Port = @Port, AdminName = @AdminName, AdminPhone = @AdminPhone,
        DataFolderAddress = @DataFolderAddress, XCoordination = @XCoordination, YCoordination = @YCoordination,
        FK_RegionID = @FK_RegionID, FK_TypeOfCommunicationID = @FK_TypeOfCommunicationID,
        IssendingMetaData = @IssendingMetaData, IsSendingStandardReports = @IsSendingStandardReports,
        IsSendingSynopMetar = @IsSendingSynopMetar, IsFirstConfigChanged = @IsFirstConfigChanged, Comment = @Comment,
        PicAdd = @PicAdd, FK_StationTypeID = @FK_StationTypeID, Active = @Active
    WHERE StationID = @stationID
END
