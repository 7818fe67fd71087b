CREATE TABLE tblSavedFormula (
    SavedFormulaID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(50) NOT NULL,
    FormulaContent nvarchar(max) NULL
)
