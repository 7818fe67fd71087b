CREATE PROCEDURE usp_tblForecastWeathers_select_ByWmocode
    @stname nvarchar(100)
AS
BEGIN
    -- The forecasts of the station of that name; the phrases (WS) and connectors (WC) are shown as stored.
    SELECT f.WMOCode, f.FW_DateTime, f.Min_Temperature, f.Max_Temperature, f.Term_Of_Forecast, f.weather,
           ISNULL(f.WS1, '') AS WSfarsi1, ISNULL(f.WS2, '') AS WSfarsi2, ISNULL(f.WS3, '') AS WSfarsi3,
           ISNULL(f.WS4, '') AS WSfarsi4, ISNULL(f.WS5, '') AS WSfarsi5, ISNULL(f.WS6, '') AS WSfarsi6,
           ISNULL(f.WC1, '') AS confarsi1, ISNULL(f.WC2, '') AS confarsi2, ISNULL(f.WC3, '') AS confarsi3,
           ISNULL(f.WC4, '') AS confarsi4, ISNULL(f.WC5, '') AS confarsi5
    FROM tblForecastWeathers f
    INNER JOIN tblStations s ON s.WMOCODE = f.WMOCode
    WHERE s.StationName = @stname
    ORDER BY f.Term_Of_Forecast
END
