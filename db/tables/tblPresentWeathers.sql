CREATE TABLE tblPresentWeathers (
    PresentWeatherID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WMOCode bigint NOT NULL,
    PW_DateTime datetime NULL,
    Cur_Temperature float NULL,
    Cur_Humidity float NULL,
    Cur_Wind_Speed float NULL,
    Cur_Wind_Direction float NULL,
    Rain_24_Hours float NULL,
    Horiz_View float NULL,
    XMLFilename nvarchar(260) NULL,
    t_Min float NULL,
    t_max float NULL,
    weather float NULL
)
