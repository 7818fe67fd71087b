Imports System.Data.SqlClient
Imports MiveNex.PROTOCOLS
Imports System.ServiceProcess

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the main screen's refresh timers back on, restarts the acquisition service if settings
    ''' changed, then shows two notices.
    ''' </summary>
    Private Sub frmChannelsSetting_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' These timers are re-enabled on every close, whether or not settings changed.
        frmMain.tmrUpdateValue.Enabled = True
        frmMain.tmrUpdateLabel.Enabled = True
        frmMain.tmrUpdateItem.Enabled = True
        If flagchange = True Then

            ' Each service step has its own Try, so a failure stopping, restarting or starting one
            ' service does not block the later steps. The exceptions are discarded, except that a
            ' failed restart is logged, and the form still closes.
            Try
                Dim s As ServiceController
                s = FindService("AWS Main Service Ext.")
                If s IsNot Nothing Then
                    If s.Status = ServiceProcess.ServiceControllerStatus.Running Then
                        s.Stop()
                        ' ServiceController caches Status until Refresh is called, so the next
                        ' status read needs it to see the new state.
                        s.Refresh()
                        WriteLog_ConfigExt("aws main servise stop")
                    End If
                End If

            Catch ex As Exception
            End Try
            ' This pause gives the stop request time to finish before the status is read again.
            delay(2000)
            Try
                Dim s As ServiceController
                s = FindService("AWS Main Service Ext.")
                ' Stop only requests the stop and does not wait for it. If the service is still
                ' stopping after the pause, wait until it reaches Stopped before restarting.
                If s.Status = ServiceProcess.ServiceControllerStatus.StopPending Then
                    s.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
                End If
                If s.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                    s.Start()
                    s.Refresh()
                    WriteLog_ConfigExt("aws main servise restart")
                End If

            Catch ex As Exception
                WriteLog_ConfigExt("aws main servise restart failed: " & ex.Message)
            End Try
            Try
                Dim s2 As ServiceController

                s2 = FindService("WatchDogService")
                ' The watchdog is started only if it is Stopped. A watchdog that is already
                ' running is left alone.
                If s2.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                    s2.Start()
                    s2.Refresh()
                    WriteLog_ConfigExt("WatchDogService start")
                End If

            Catch ex As Exception
            End Try
        End If

        ' The grid timer is enabled only after any service restart has been attempted.
        frmMain.tmrGridUpdate.Enabled = True
        ' Both notices are always shown, even when nothing changed. Their text is looked up by
        ' code in the registry-stored language.
        MsgBox(GetMsgByCode_Lang("_0049", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), MsgBoxStyle.Information)
        MsgBox(GetMsgByCode_Lang("_0050", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), MsgBoxStyle.Information)

    End Sub

End Class
