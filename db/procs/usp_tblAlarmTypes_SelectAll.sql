CREATE PROCEDURE usp_tblAlarmTypes_SelectAll
AS
BEGIN
    SELECT AlarmTypeID, AlarmName FROM tblAlarmTypes WHERE Active = 1 ORDER BY AlarmTypeID
END
