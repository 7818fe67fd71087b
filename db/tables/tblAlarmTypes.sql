CREATE TABLE tblAlarmTypes (
    AlarmTypeID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AlarmName nvarchar(50) NOT NULL,
    Active bit NOT NULL DEFAULT 1,
    FK_AlarmID bigint NULL
)
GO
INSERT INTO tblAlarmTypes (AlarmName) VALUES (N'SynopAlarm')
INSERT INTO tblAlarmTypes (AlarmName) VALUES (N'MetarAlarm')
GO
