CREATE PROCEDURE usp_tblSavedFormula_SelectAll
AS
BEGIN
    SELECT SavedFormulaID, Name, FormulaContent
    FROM tblSavedFormula
    ORDER BY Name
END
