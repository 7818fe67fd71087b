''' <summary>
''' Builds the whole bulletin text: a ZCZC line, a heading with the server code read from the
''' registry and the current day and hour (minutes fixed at 00), then each section's Generate output
''' in order, closing with "=" and NNNN.
''' </summary>
Public Class clsCLIMAT
    Public Section0 As New clsSEC0
    Public Section1 As New clsSEC1
    Public Section2 As New clsSEC2
    Public Section3 As New clsSEC3
    Public Section4 As New clsSEC4

    Public Function Generate_CLIMAT() As String
        Try
            Return "ZCZC" & vbCrLf & "CSIR01 " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(Date.Now.Day, "00") & Format(Date.Now.Hour, "00") & "00" & vbCrLf & Section0.Generate & Section1.Generate & Section2.Generate & Section3.Generate & Section4.Generate & "=" & vbCrLf & "NNNN"
        Catch ex As Exception

        End Try
    End Function

End Class
