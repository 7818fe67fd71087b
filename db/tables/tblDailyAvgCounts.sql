-- How many readings each running daily average in tblDaily holds (usp_tblDaily_Update_Sonati_Parameters_Avg).
CREATE TABLE tblDailyAvgCounts (
    WMOCode bigint NOT NULL,
    DateTimeMilady datetime NOT NULL,
    ParameterName nvarchar(50) NOT NULL,
    ValueCount int NOT NULL DEFAULT 0
)
