CREATE PROCEDURE usp_GetalarmInfoByWMOCode
    @WMOCode bigint
AS
BEGIN
    -- The alarm definitions of the station, with the names of their type, way and user.
    SELECT d.AlarmDefinationID, t.AlarmName, v.AlarmViaName, u.UserName, d.MaximonTryCounter, d.ExpireTime, d.Active, d.Language
    FROM tblAlarmDefinations d
    INNER JOIN tblAlarmTypes t ON t.AlarmTypeID = d.FK_AlarmTypeID
    LEFT JOIN tblAlarmVia v ON v.AlarmViaID = d.FK_AlarmViaID
    LEFT JOIN tblUser u ON u.UserID = d.Fk_UserID
    WHERE d.WMOCode = @WMOCode
    ORDER BY d.AlarmDefinationID
END
