CREATE PROCEDURE usp_tblForecastWeather_Select_all
    @Term_Of_Forecast int
AS
BEGIN
    SELECT ForecastWeatherID, WMOCode, FW_DateTime, Min_Temperature, Max_Temperature, Term_Of_Forecast, weather
    FROM tblForecastWeathers
    WHERE Term_Of_Forecast = @Term_Of_Forecast
END
