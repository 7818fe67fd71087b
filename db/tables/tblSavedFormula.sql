CREATE TABLE tblSavedFormula (
    SavedFormulaID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(50) NOT NULL,
    Formula nvarchar(max) NULL
)
