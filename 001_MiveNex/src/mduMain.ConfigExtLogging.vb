' Appends a timestamped line to a daily configuration-extension log, creating a date-named folder
' under the registry LoggingPath first.
Imports System.IO

Partial Module mduMain
    ''' <summary>
    ''' Log of the extension-logger configuration (frmChannelsSettingEXT), in its own daily file
    ''' beside AWSLogs under LoggingPath.
    ''' </summary>
    Public Sub WriteLog_ConfigExt(ByVal log As String)
        Dim strFolder As String = ""
        AcquireLogFile()
        Try
            strFolder = Format(Now(), "yyyyMMdd")

            ' LoggingPath is joined to the folder name with no separator, so it must end with one.
            If Not System.IO.Directory.Exists(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder) Then
                System.IO.Directory.CreateDirectory(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder)
            End If
        Catch ex As Exception

        End Try

        Try
            ' Opens in append mode; any failure, including a missing folder, is swallowed and the
            ' line is lost.
            Dim Writer As New StreamWriter(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & strFolder & "\" & "AWSLogs-ConfigExt" & Format(Now(), "yyyy_MM_dd") & ".txt", True)
            Writer.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") + ":" + log)
            Writer.Close()
        Catch ex As Exception
        Finally
            ' Runs even when the write fails, so busy_logfile is cleared after every call.
            busy_logfile = False
        End Try
    End Sub
End Module
