CREATE TABLE tblAlarmDefinations (
    AlarmDefinationID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WMOCode bigint NULL,
    FK_AlarmTypeID bigint NOT NULL,
    FK_AlarmViaID bigint NULL,
    Fk_UserID bigint NULL,
    Active bit NOT NULL DEFAULT 1,
    ExpireTime datetime NULL,
    Language nvarchar(20) NULL,
    MaximonTryCounter int NULL,
    result nvarchar(200) NULL
)
