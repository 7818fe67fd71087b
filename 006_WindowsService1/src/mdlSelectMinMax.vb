''' <summary>
''' Passes a module-level DataTable and a sensor alias to DatabaseLayer.Select_MinMaxValues, then
''' returns that table field.
''' </summary>
Module mdlSelectMinMax
    Dim tblMonthly_minmax As DataTable

    Public Function Choose_MinMax(ByVal sensoraliasname As String) As DataTable

        DatabaseLayer.Select_MinMaxValues(tblMonthly_minmax, sensoraliasname)
        Return tblMonthly_minmax
    End Function


End Module
