' Runs a repeating dial-up cycle. Each tmrDialUp tick looks for a report from the last hour and,
' if there is one, creates the dial-up entry, writes the connect and disconnect batch files and
' dials. When the connection comes up, tmrWait2minutes keeps it open for two minutes and then
' hangs up. tmrDialUp is switched off while a tick runs and is switched back on by the tick itself
' or by the dun event handlers, so the two timers and the dun object form one loop. The registry
' supplies the server address, modem name, phone number and login.
Option Compare Text
Imports System.Data.SqlClient
Module mduDialing
  
    Public WithEvents tmrWait2minutes As New System.Timers.Timer
    ''' <summary>
    ''' Built once, when the module is first used, so the ISP entry and server IP are read only at
    ''' that moment.
    ''' </summary>
    Public WithEvents dun As New CLS_DUN(My.Settings.ISPEntry, GetRegKey("Software\Lordabex\AWS\Config", "ServerIP"))
    Dim tblSensors_Main_Alarm As New System.Data.DataTable
    Dim tblreportlast As New System.Data.DataTable
    Dim tblREPORTs_Ref As New System.Data.DataTable
    Dim busy_logfile As Boolean = False


    Public WithEvents tmrDialUp As New System.Timers.Timer

    Sub tmrDialUp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDialUp.Elapsed
        ' Switched off first so a slow query or dial cannot be re-entered by the next Elapsed.
        ' An empty result or a failed query re-arms it here; otherwise the connection events re-arm it.
        tmrDialUp.Enabled = False
        Try
            DatabaseLayer.usp_tblReports_Select_TOP_1LastHour(tblreportlast)
            If tblreportlast.Rows.Count = 0 Then
                tmrDialUp.Enabled = True
            Else
                Try
                    Dial()
                Catch ex As Exception
                    WriteLog("Dial err : " & ex.Message)
                End Try
            End If
        Catch ex As Exception
            WriteLog("tmrDialUp : " & ex.Message)
            tmrDialUp.Enabled = True
        End Try

    End Sub
    Private Sub dun_Connected(ByVal sender As Object, ByVal e As System.EventArgs) Handles dun.Connected
        Control.CheckForIllegalCrossThreadCalls = False
        WriteLog("Connected*" & vbCrLf)
        Try
            ' 120000 ms is the two minutes the connection is held before tmrWait2minutes_Tick
            ' hangs up.
            tmrWait2minutes.Interval = 120000
            tmrWait2minutes.Enabled = True
            WriteLog("tmrWait2minutes enabled ")
        Catch ex As Exception
            WriteLog("tmrMainTasks body:" & ex.Message)
        Finally
            ' The Finally block re-arms tmrDialUp at once, whether or not the wait timer started,
            ' rather than waiting for the disconnect.
            tmrDialUp.Enabled = True
        End Try
    End Sub
    Sub tmrWait2minutes_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrWait2minutes.Elapsed
        ' A System.Timers.Timer repeats by default. Turning it off here makes it fire once per
        ' connection instead of hanging up every two minutes.
        tmrWait2minutes.Enabled = False
        Try
            WriteLog("tmrWait2minutes Disconnect ")
            Disconnect()
        Catch ex As Exception

        End Try
        ' The dial timer is re-armed whether the disconnect request succeeded or threw.
        tmrDialUp.Enabled = True
    End Sub
    Sub Dial()
        Try
            ' Under Option Compare Text, the device-name match is case-insensitive. FindIndex
            ' returns -1 when no device matches, and that value is passed on as the device index.
            CLS_DUN.CreateDialupConnection(My.Settings.ISPEntry, CLS_DUN.GetDevices.ToList.FindIndex(Function(a) a.szDeviceName = GetRegKey("Software\Lordabex\AWS\Config", "cboDevices")), GetRegKey("Software\Lordabex\AWS\Config", "PhoneNum"))
        Catch ex As Exception
            WriteLog("create err " & ex.Message)
        End Try
       

        ' Each step has its own Try, so a failure in one step is logged and the later steps,
        ' including the dial itself, still run.
        Try
            GenerateBachFileDial(My.Settings.ISPEntry, GetRegKey("Software\Lordabex\AWS\Config", "ftpUser"), GetRegKey("Software\Lordabex\AWS\Config", "ftpPassword"))
        Catch ex As Exception
            WriteLog("GenerateBachFile err 2" & ex.Message)
        End Try
        Try
            GenerateBachFileDisconnect(My.Settings.ISPEntry)
        Catch ex As Exception
            WriteLog("GenerateBachFileDisconnect err 2" & ex.Message)
        End Try
        Try
            dun.Dial(90)
        Catch ex As Exception
            WriteLog("CRas.Dial err  : " & ex.Message)
        End Try

    End Sub
    Private Function QuoteBatchArg(value As String) As String
        ' A null or empty value comes back as it is, so no quoted argument is written for it.
        If String.IsNullOrEmpty(value) Then Return value
        ' Embedded double quotes are removed and each % is doubled, so cmd does not expand it as a
        ' variable. For example, ab%c"d becomes "ab%%cd".
        Return """" & value.Replace("""", "").Replace("%", "%%") & """"
    End Function
    Sub GenerateBachFileDial(ISPEntry As String, ftpUser As String, ftpPassword As String)
        Try
            ' False overwrites any existing batch file, so each dial writes the file fresh from
            ' the current settings.
            Dim writer As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\DUN-Dial.bat", False)
            ' The single > empties logs.txt at the start of each connect run. Every later line
            ' uses >> to append.
            writer.WriteLine("@Echo =========Connect=============== > " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.WriteLine("date /t >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.WriteLine("time /t >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.WriteLine("rasdial " & QuoteBatchArg(ISPEntry) & " " & QuoteBatchArg(ftpUser) & " " & QuoteBatchArg(ftpPassword) & " >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.WriteLine("@Echo >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.Close()
        Catch ex As Exception
            WriteLog("GenerateBachFileDial err 1" & ex.Message)
        End Try
    End Sub
    Sub GenerateBachFileDisconnect(ISPEntry As String)
        Try
            Dim writer As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\DUN-Disc.bat", False)
            ' Even the first line here uses >>, so the disconnect output is added after the
            ' connect log instead of replacing it.
            writer.WriteLine("@Echo =========Disconnect============ >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.WriteLine("date /t >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.WriteLine("time /t >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.WriteLine("rasdial " & QuoteBatchArg(ISPEntry) & " /DISCONNECT >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.WriteLine("@Echo >> " & My.Application.Info.DirectoryPath & "\logs.txt")
            writer.Close()
        Catch ex As Exception
            WriteLog("GenerateBachFileDisconnect err 1" & ex.Message)
        End Try

    End Sub
    Sub Disconnect()
        Try
            dun.Disconnect(30)
        Catch ex As Exception
            MsgBox("Disconnect : " & ex.Message)
        End Try
    End Sub

    Sub DUN_Disconnected() Handles dun.Disconnected
        tmrDialUp.Enabled = True
        WriteLog("Disconnected")
    End Sub

    Sub DUN_ConnectionTimedOut() Handles dun.ConnectionTimedOut
        WriteLog("Connection TimedOut")
        tmrDialUp.Enabled = True
    End Sub

    Sub DUN_DialingTimedOut() Handles dun.DialingTimedOut
        WriteLog("Dialing TimedOut")
        tmrDialUp.Enabled = True
    End Sub

    Sub DUN_DisconnectionTimedOut() Handles dun.DisconnectionTimedOut
        ' Unlike the other timeout handlers, this one retries the hang-up and does not re-arm
        ' tmrDialUp. The dial timer is switched back on only when the Disconnected event arrives.
        WriteLog("Disconnection TimedOut")
        Try
            dun.Disconnect(30)
        Catch ex As Exception
            MsgBox("Disconnect : " & ex.Message)
        End Try
    End Sub


End Module
