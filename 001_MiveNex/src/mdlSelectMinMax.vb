' Fills one module-level table with min/max values for a sensor alias and returns that same table
' instance on every call.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module mdlSelectMinMax
    Dim tblMonthly_minmax As New DataTable
    Public Function Choose_MinMax(ByVal sensoraliasname As String) As DataTable
        mduMain.DatabaseLayer.Select_MinMaxValues(tblMonthly_minmax, sensoraliasname)

        Choose_MinMax = tblMonthly_minmax
    End Function

End Module
