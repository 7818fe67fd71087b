CREATE TABLE tblAlarmVia (
    AlarmViaID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AlarmViaName nvarchar(50) NOT NULL
)
GO
INSERT INTO tblAlarmVia (AlarmViaName) VALUES (N'Voice')
INSERT INTO tblAlarmVia (AlarmViaName) VALUES (N'SMS')
INSERT INTO tblAlarmVia (AlarmViaName) VALUES (N'Email')
GO
