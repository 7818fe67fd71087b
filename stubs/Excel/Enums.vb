' Stand-in for Microsoft Excel (the Microsoft.Office.Interop.Excel primary interop assembly): the enums
' the report forms use, with Excel's values.

Public Enum XlWBATemplate
    xlWBATChart = -4109
    xlWBATExcel4IntlMacroSheet = 4
    xlWBATExcel4MacroSheet = 3
    xlWBATWorksheet = -4167
End Enum

Public Enum XlHAlign
    xlHAlignCenter = -4108
    xlHAlignGeneral = 1
    xlHAlignLeft = -4131
    xlHAlignRight = -4152
End Enum

Public Enum XlVAlign
    xlVAlignBottom = -4107
    xlVAlignCenter = -4108
    xlVAlignTop = -4160
End Enum

Public Enum XlLineStyle
    xlContinuous = 1
    xlDash = -4115
    xlDot = -4118
    xlDouble = -4119
    xlLineStyleNone = -4142
End Enum

Public Enum XlBorderWeight
    xlHairline = 1
    xlMedium = -4138
    xlThick = 4
    xlThin = 2
End Enum

Public Enum XlColorIndex
    xlColorIndexAutomatic = -4105
    xlColorIndexNone = -4142
End Enum

''' <summary>
''' Only three of Excel's chart types are here, with Excel's values; the real enum has many more.
''' </summary>
Public Enum XlChartType
    xl3DLine = -4101
    xlLine = 4
    xlColumnClustered = 51
End Enum

Public Enum XlSearchDirection
    xlNext = 1
    xlPrevious = 2
End Enum

Public Enum XlLookAt
    xlPart = 2
    xlWhole = 1
End Enum
