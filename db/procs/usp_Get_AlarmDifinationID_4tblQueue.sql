CREATE PROCEDURE usp_Get_AlarmDifinationID_4tblQueue
    @AlarmName nvarchar(50)
AS
BEGIN
    -- The active alarm definitions of that alarm type.
    SELECT d.AlarmDefinationID
    FROM tblAlarmDefinations d
    INNER JOIN tblAlarmTypes t ON t.AlarmTypeID = d.FK_AlarmTypeID
    WHERE t.AlarmName = @AlarmName AND d.Active = 1 AND t.Active = 1
      AND (d.ExpireTime IS NULL OR d.ExpireTime > GETDATE())
END
