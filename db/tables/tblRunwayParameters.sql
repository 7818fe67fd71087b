-- The parameters shown for a runway; each is read from the sensor of the same alias name.
CREATE TABLE tblRunwayParameters (
    RunwayParameterID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FK_RunwayID bigint NOT NULL,
    RunwayParamName nvarchar(50) NOT NULL,
    Value float NULL
)
