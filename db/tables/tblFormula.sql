CREATE TABLE tblFormula (
    FormulaID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    JoinSensorType_LoggerModuleID bigint NULL,
    AliasName nvarchar(50) NULL,
    Formula nvarchar(max) NULL,
    unit nvarchar(20) NULL
)
