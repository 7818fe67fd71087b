CREATE PROCEDURE usp_tblFRC_DateTime_TextBoxs
    @WMOCode nvarchar(10),
    @StartDateTime datetime,
    @EndDateTime datetime
AS
BEGIN
    SELECT t.SensorTypeName, j.SensorAliasName, MAX(f.Value) AS maxval, MIN(f.Value) AS minval
    FROM tblFRC f
    INNER JOIN tblJoinSensorType_LoggerModule j ON j.JoinSensorType_LoggerModuleID = f.Fk_JoinSensorType_LoggerModuleID
    INNER JOIN tblSensorTypes t ON t.SensorTypeID = j.FK_SensorTypeID
    WHERE f.WMOCode = @WMOCode AND f.FRCDateTime >= @StartDateTime AND f.FRCDateTime <= @EndDateTime
    GROUP BY t.SensorTypeName, j.SensorAliasName
END
