CREATE PROCEDURE usp_tblStations_Update_IPPort
    @WMOCODE bigint,
    @IP nvarchar(50),
    @Port int
AS
BEGIN
    UPDATE tblStations SET IP = @IP, Port = @Port WHERE WMOCODE = @WMOCODE
END
