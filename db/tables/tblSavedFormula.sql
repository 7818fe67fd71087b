CREATE TABLE tblSavedFormula (
    SavedFormulaID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(50) NOT NULL,
    FormulaContent nvarchar(max) NULL
)
GO
INSERT INTO tblSavedFormula (Name, FormulaContent) VALUES (N'Dewpoint', N'dewpoint(P_Air Temperature,P_rel. Humidity/100*6.112*exp(17.62*P_Air Temperature/(243.12+P_Air Temperature)))')
INSERT INTO tblSavedFormula (Name, FormulaContent) VALUES (N'QFF', N'P_Air Pressure*exp(stHeight/(29.27*(P_Air Temperature+273.15+0.00325*stHeight)))')
INSERT INTO tblSavedFormula (Name, FormulaContent) VALUES (N'QNH', N'P_Air Pressure*(1-0.0065*stHeight/288.15)^-5.2559')
GO
