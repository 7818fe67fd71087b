CREATE TABLE tblAlarmQueue (
    AlarmQueueID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FK_AlarmDefinationID bigint NOT NULL,
    DateInsert datetime NOT NULL,
    AlarmStatus int NOT NULL DEFAULT 0,
    AlarmContent nvarchar(max) NULL,
    trycounter int NOT NULL DEFAULT 0,
    result nvarchar(200) NULL
)
