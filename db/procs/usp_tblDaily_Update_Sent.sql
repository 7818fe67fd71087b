CREATE PROCEDURE usp_tblDaily_Update_Sent
    @LastDailyDateTime datetime
AS
BEGIN
    UPDATE tblDaily SET Is_Sent = 1 WHERE DateTimeMilady <= @LastDailyDateTime
END
