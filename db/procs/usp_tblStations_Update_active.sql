CREATE PROCEDURE usp_tblStations_Update_active
    @WMOCode bigint,
    @picadd nvarchar(260)
AS
BEGIN
    UPDATE tblStations SET Active = 1, PicAdd = @picadd WHERE WMOCODE = @WMOCode
END
