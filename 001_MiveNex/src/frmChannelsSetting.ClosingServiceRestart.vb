Imports ShamsiCalendar
Imports System.Drawing.Bitmap
Imports System.ServiceProcess
Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every close of this form. The main window's refresh timers always resume, and both
    ''' notices always show. The services are restarted only when flagchange is True.
    ''' </summary>
    Private Sub frmChannelsSetting_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMain.tmrUpdateValue.Enabled = True
        frmMain.tmrUpdateLabel.Enabled = True
        frmMain.tmrUpdateItem.Enabled = True
        If flagchange = True Then
            Dim swMainServiceController As ServiceController

            Try
                ' Each service step has its own Try. A lookup or control failure is caught (and
                ' logged for the restart step), and the remaining steps and the notices still run.
                swMainServiceController = FindService("AWS Main Service")
                If (Not swMainServiceController Is Nothing) Then
                    'If the main service already exists then stop and restart service
                    If (swMainServiceController.Status = ServiceControllerStatus.Running) Then
                        swMainServiceController.Stop()
                        swMainServiceController.WaitForStatus(ServiceControllerStatus.Stopped)
                        ' Refresh reloads the cached Status. ServiceController.Stop only sends the
                        ' request and returns without waiting for the service to finish stopping.
                        swMainServiceController.Refresh()
                        WriteLog("aws main servise stop")
                    End If
                End If
            Catch ex As Exception
            End Try
            ' This pause follows the wait above for the stop to complete, before the Stopped check
            ' below.
            delay(2000)
            Try
                ' The service is looked up again so that Status is read fresh. Start runs whenever
                ' the service is Stopped, so a service that was not running before is started here
                ' too.
                swMainServiceController = FindService("AWS Main Service")
                If swMainServiceController.Status = ServiceControllerStatus.Stopped Then
                    swMainServiceController.Start()
                    swMainServiceController.Refresh()
                    WriteLog("aws main servise restart")
                End If
            Catch ex As Exception
                WriteLog("aws main servise restart failed: " & ex.Message)
            End Try

            Try
                ' The watchdog is never stopped here. It is only started if it is found Stopped,
                ' so a running watchdog keeps running.
                swMainServiceController = FindService("WatchDogService")

                If swMainServiceController.Status = ServiceControllerStatus.Stopped Then
                    swMainServiceController.Start()
                    swMainServiceController.Refresh()
                    WriteLog("WatchDogService start")
                End If

            Catch ex As Exception
            End Try
        End If
        ' This timer is re-enabled only after the service steps, unlike the three timers at the
        ' top.
        frmMain.tmrGridUpdate.Enabled = True
        ' Both notices are modal and appear in turn. The text is chosen by message code in the
        ' language read from the registry on each call.
        MsgBox(GetMsgByCode_Lang("_0049", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        MsgBox(GetMsgByCode_Lang("_0050", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
    End Sub

End Class
