CREATE PROCEDURE usp_InsertForecastWeather
    @WMOCode bigint,
    @DateTime datetime,
    @Min_Temp float,
    @Max_Temp float,
    @WS1 nvarchar(100) = NULL,
    @WC1 nvarchar(100) = NULL,
    @WS2 nvarchar(100) = NULL,
    @WC2 nvarchar(100) = NULL,
    @WS3 nvarchar(100) = NULL,
    @WC3 nvarchar(100) = NULL,
    @WS4 nvarchar(100) = NULL,
    @WC4 nvarchar(100) = NULL,
    @WS5 nvarchar(100) = NULL,
    @WC5 nvarchar(100) = NULL,
    @WS6 nvarchar(100) = NULL,
    @WSCode nvarchar(20) = NULL,
    @Term_Of_Forecast int,
    @XMLFilename nvarchar(260) = NULL,
    @weather nvarchar(20) = NULL
AS
BEGIN
    INSERT INTO tblForecastWeathers (WMOCode, FW_DateTime, Min_Temperature, Max_Temperature, WS1, WC1, WS2, WC2, WS3, WC3,
        WS4, WC4, WS5, WC5, WS6, WSCode, Term_Of_Forecast, XMLFilename, weather)
    VALUES (@WMOCode, @DateTime, @Min_Temp, @Max_Temp, @WS1, @WC1, @WS2, @WC2, @WS3, @WC3,
        @WS4, @WC4, @WS5, @WC5, @WS6, @WSCode, @Term_Of_Forecast, @XMLFilename, @weather)
END
