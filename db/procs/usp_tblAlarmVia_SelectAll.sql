CREATE PROCEDURE usp_tblAlarmVia_SelectAll
AS
BEGIN
    SELECT AlarmViaID, AlarmViaName FROM tblAlarmVia ORDER BY AlarmViaID
END
