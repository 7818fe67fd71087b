CREATE PROCEDURE usp_tblSavedFormula_SelectAll
AS
BEGIN
    SELECT SavedFormulaID, Name, Formula
    FROM tblSavedFormula
    ORDER BY Name
END
