CREATE PROCEDURE usp_tblPresentWeathers_select_ByWmocode
    @stname nvarchar(100)
AS
BEGIN
    -- The present weather of the station of that name; its weather code stands for the text.
    SELECT p.WMOCode, p.PW_DateTime, p.Cur_Temperature, p.Cur_Humidity, p.Cur_Wind_Speed, p.Cur_Wind_Direction,
           p.Rain_24_Hours, p.Horiz_View, p.t_Min, p.t_max, p.weather, CONVERT(nvarchar(20), p.weather) AS WS_Farsi
    FROM tblPresentWeathers p
    INNER JOIN tblStations s ON s.WMOCODE = p.WMOCode
    WHERE s.StationName = @stname
END
