CREATE PROCEDURE usp_UpdatePresentWeather
    @WMOCode bigint,
    @DateTime datetime,
    @Cur_Temp float,
    @Cur_Hum float,
    @Cur_WS float,
    @Cur_WD float,
    @Rain24 float,
    @Horiz_View float,
    @XMLFilename nvarchar(260) = NULL,
    @t_Min float,
    @t_Max float,
    @weather float
AS
BEGIN
    -- The station's present weather is replaced; a station without one gets it added.
    UPDATE tblPresentWeathers
    SET PW_DateTime = @DateTime, Cur_Temperature = @Cur_Temp, Cur_Humidity = @Cur_Hum, Cur_Wind_Speed = @Cur_WS,
        Cur_Wind_Direction = @Cur_WD, Rain_24_Hours = @Rain24, Horiz_View = @Horiz_View, XMLFilename = @XMLFilename,
        t_Min = @t_Min, t_max = @t_Max, weather = @weather
    WHERE WMOCode = @WMOCode
    IF @@ROWCOUNT = 0
        INSERT INTO tblPresentWeathers (WMOCode, PW_DateTime, Cur_Temperature, Cur_Humidity, Cur_Wind_Speed, Cur_Wind_Direction,
            Rain_24_Hours, Horiz_View, XMLFilename, t_Min, t_max, weather)
        VALUES (@WMOCode, @DateTime, @Cur_Temp, @Cur_Hum, @Cur_WS, @Cur_WD, @Rain24, @Horiz_View, @XMLFilename, @t_Min, @t_Max, @weather)
END
