CREATE PROCEDURE usp_tblAlarmDefinations_Insert
    @FK_AlarmTypeID bigint,
    @WMOCode bigint,
    @FK_AlarmViaID bigint,
    @Fk_UserID bigint,
    @MaximonTryCounter int,
    @ExpireTime int,
    @Active bit,
    @Language nvarchar(20) = NULL
AS
BEGIN
    -- The expiry comes in minutes from now.
    INSERT INTO tblAlarmDefinations (FK_AlarmTypeID, WMOCode, FK_AlarmViaID, Fk_UserID, MaximonTryCounter, ExpireTime, Active, Language)
    VALUES (@FK_AlarmTypeID, @WMOCode, @FK_AlarmViaID, @Fk_UserID, @MaximonTryCounter, DATEADD(minute, @ExpireTime, GETDATE()), @Active, @Language)
    SELECT SCOPE_IDENTITY() AS AlarmDefinationID
END
