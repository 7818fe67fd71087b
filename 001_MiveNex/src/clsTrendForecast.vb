''' <summary>
''' Supplies a constant trend text, and GetResult returns the same string every time, trailing space
''' included.
''' </summary>
Public Class clsTrendForecast

    Public Function GetResult() As String
        Return "TREND NOSIG "
    End Function

End Class
