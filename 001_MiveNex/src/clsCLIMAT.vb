''' <summary>
''' Builds a whole CLIMAT bulletin: a ZCZC heading line, then the text of the five sections in order
''' 0 to 4, then "=" and NNNN. Callers fill in the sections before calling Generate_CLIMAT.
''' </summary>
Public Class clsCLIMAT
    Public Section0 As New clsSEC0
    Public Section1 As New clsSEC1
    Public Section2 As New clsSEC2
    Public Section3 As New clsSEC3
    Public Section4 As New clsSEC4
    Public Function Generate_CLIMAT() As String
        Try
            ' The time group takes the day and hour from the local clock, each padded to two
            ' digits, and always ends in "00".
            Generate_CLIMAT = "ZCZC" & vbCrLf _
                            & "CS" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(Date.Now.Day, "00") & Format(Date.Now.Hour, "00") & "00" & vbCrLf _
                            & Section0.Generate() & Section1.Generate() & Section2.Generate() & Section3.Generate() & Section4.Generate() & "=" & vbCrLf & "NNNN"
        Catch ex As Exception
            Generate_CLIMAT = "CLIMAT ERR"
        End Try
    End Function

End Class
