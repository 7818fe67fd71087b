CREATE PROCEDURE usp_tblPresentWeathers_Select_all
AS
BEGIN
    SELECT PresentWeatherID, WMOCode, PW_DateTime, Cur_Temperature, weather
    FROM tblPresentWeathers
END
