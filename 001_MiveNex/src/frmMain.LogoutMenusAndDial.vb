' Handles the main form's menu and toolbar actions: logging out, opening report, data-entry and
' settings forms, dialing and disconnecting, and reading the weather group from a SYNOP message.
' Logging out disables the protected menus, clears the username stored in the registry, and closes
' child forms through the fields that the open handlers assign, such as MetarFrmptr and
' frmSynopptr. _connection_state_changed pings the first local address, starts the sender service
' and arms tmr4Sender at 60 seconds. tmr4Sender_Elapsed then stops that service and disconnects on
' its fifth tick. Option Compare Text makes the string = comparisons in this file ignore case.
Option Compare Text

Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Mail
Imports System.Data.SqlClient


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "update timers stoped  until finish update "

    ''' <summary>
    ''' Puts the form back in its logged-out state: admin and data menus are disabled and only the
    ''' login entries are enabled. mnuSubLogOut_Click has the same body, so any change here must be
    ''' made in both handlers.
    ''' </summary>
    Private Sub tsLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLogOut.Click

        tsLoggerConfiguration.Enabled = False
        mnuSubtsLoggerConfiguration.Enabled = False
        mnuSubtsLoggerConfiguration.Enabled = False

        tsmnuServiceSettings.Enabled = False
        mnuSubStation.Enabled = False
        mnuSubeditStation.Enabled = False
        mnuSubAddStation.Enabled = False
        mnuSubUsers.Enabled = False
        mnusubsyn.Enabled = False
        mnuSubMetar.Enabled = False
        mnuSubBouy.Enabled = False
        mnuSubClimat.Enabled = False
        tsLogin.Enabled = True
        mnuSubLogin.Enabled = True
        tsLogOut.Enabled = False
        mnuSubLogOut.Enabled = False
        mnuSubMaxMin.Enabled = False
        mnuSubEditor.Enabled = False
        tsSynop.Enabled = False
        tsMetar.Enabled = False
        mnuSubEnterData.Enabled = False
        mnuSubSettingStandard.Enabled = False
        mnuSubEditSynop.Enabled = False

        ' The stored username is cleared before the child forms close. A registry failure shows
        ' localized message _0179, whose language is also read from the registry, and the logout
        ' still goes on.
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "Username", "")
            tssUsername.Text = ""

        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0179", GetRegKey("Software\Lordabex\AWS\Config", "language")), 64)

        End Try
        ' Each form is closed in its own empty Try. A form field that is Nothing or already
        ' disposed therefore throws only inside its own block, and the remaining forms still
        ' close.
        Try
            MetarFrmptr.Close()
        Catch
        End Try
        Try
            frmSynopptr.Close()
        Catch
        End Try
        Try
            frmBuoyptr.Close()
        Catch
        End Try
        Try
            frmMinmaxptr.Close()
        Catch
        End Try

        Try
            frmClimatptr.Close()
        Catch
        End Try

        Try
            frmLocalRoutine.Close()
        Catch
        End Try
        Try
            frmChannelsSettingptr.Close()
            frmChannelsSetting.Close()
        Catch
        End Try
        Try
            frmChannelsSettingSonati.Close()
        Catch
        End Try
        ' The Synop and Metar entries are disabled on frmMainSonati as well as on this form. Each
        ' pair has its own Try, so a failure is only logged and the next pair still runs.
        Try
            frmMainSonati.tsSynop.Enabled = False
            frmMainSonati.mnusubsyn.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" & ex.Message)
        End Try
        Try
            tsSynop.Enabled = False
            mnusubsyn.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" & ex.Message)
        End Try
        Try
            frmMainSonati.tsMetar.Enabled = False
            frmMainSonati.mnuSubMetar.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" & ex.Message)
        End Try
        Try
            tsMetar.Enabled = False
            mnuSubMetar.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same logout sequence as tsLogOut_Click, reached from the menu instead of the toolbar.
    ''' </summary>
    Private Sub mnuSubLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubLogOut.Click

        tsLoggerConfiguration.Enabled = False
        mnuSubtsLoggerConfiguration.Enabled = False
        mnuSubtsLoggerConfiguration.Enabled = False

        tsmnuServiceSettings.Enabled = False
        mnuSubStation.Enabled = False
        mnuSubeditStation.Enabled = False
        mnuSubAddStation.Enabled = False
        mnuSubUsers.Enabled = False
        mnuSubUsers.Enabled = False
        mnusubsyn.Enabled = False
        mnuSubMetar.Enabled = False
        mnuSubBouy.Enabled = False
        mnuSubClimat.Enabled = False
        tsLogin.Enabled = True
        mnuSubLogin.Enabled = True
        tsLogOut.Enabled = False
        mnuSubLogOut.Enabled = False
        mnuSubMaxMin.Enabled = False
        mnuSubEditor.Enabled = False
        tsSynop.Enabled = False
        tsMetar.Enabled = False
        mnuSubEnterData.Enabled = False
        mnuSubSettingStandard.Enabled = False
        mnuSubEditSynop.Enabled = False

        Try
            SetRegKey("Software\Lordabex\AWS\Config", "Username", "")
            tssUsername.Text = ""

        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0179", GetRegKey("Software\Lordabex\AWS\Config", "language")), 64)

        End Try
        Try
            MetarFrmptr.Close()
        Catch
        End Try
        Try
            frmSynopptr.Close()
        Catch
        End Try
        Try
            frmBuoyptr.Close()
        Catch
        End Try
        Try
            frmMinmaxptr.Close()
        Catch
        End Try

        Try
            frmClimatptr.Close()
        Catch
        End Try

        Try
            frmLocalRoutine.Close()
        Catch
        End Try
        Try
            frmChannelsSettingptr.Close()
            frmChannelsSetting.Close()
        Catch
        End Try
        Try
            frmChannelsSettingSonati.Close()
        Catch
        End Try
        Try
            frmMainSonati.tsSynop.Enabled = False
            frmMainSonati.mnusubsyn.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" & ex.Message)
        End Try
        Try
            tsSynop.Enabled = False
            mnusubsyn.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" & ex.Message)
        End Try
        Try
            frmMainSonati.tsMetar.Enabled = False
            frmMainSonati.mnuSubMetar.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" & ex.Message)
        End Try
        Try
            tsMetar.Enabled = False
            mnuSubMetar.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" & ex.Message)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Shows the default instance, so repeated clicks reuse one form. No Handles clause is attached
    ''' here.
    ''' </summary>
    Private Sub mnuMohasebati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMohasebati.Show()
    End Sub


    Private Sub mnuSubMetar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubMetar.Click

        ' A new MetarFrm replaces the field on every click. tsLogOut_Click closes whichever
        ' instance this field holds last.
        MetarFrmptr = New MetarFrm
        MetarFrmptr.Show()

        ' Both Metar entry points are disabled so a second form cannot be opened from either of
        ' them. Logging out also disables them, and this file never enables them again.
        Try
            tsMetar.Enabled = False
            mnuSubMetar.Enabled = False
        Catch
        End Try

    End Sub

    Private Sub mnuSubClimat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubClimat.Click

        ' Modal. Control returns only after the climate form closes, and frmClimatptr keeps the
        ' closed instance.
        frmClimatptr = New frmClimat
        frmClimatptr.ShowDialog()

    End Sub

    Private Sub mnuSubSettingStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubSettingStandard.Click
        frmsettingTolid.ShowDialog()
    End Sub

    Private Sub mnuSubSentSynMet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubSentSynMet.Click
        frmSentSynMetptr = New frmSentSynMet
        frmSentSynMetptr.ShowDialog()

    End Sub

    Private Sub mnuSubChartss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmReportBySensorNameCHARTptr = New frmReportBySensorNameCHART
        frmReportBySensorNameCHARTptr.Show()
    End Sub

    ''' <summary>
    ''' Errors while creating or showing the buoy form are reported in a message box.
    ''' </summary>
    Private Sub mnuSubBouy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubBouy.Click
        ' Creating and showing the form share one Try, so a constructor failure is shown as a
        ' message box instead of reaching the caller.
        Try
            frmBuoyptr = New frmBuoy
            frmBuoyptr.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enables the logging and synchronization controls on the settings form's default instance
    ''' before showing it. Because this runs on every open, the controls are enabled whatever state
    ''' they were left in.
    ''' </summary>
    Private Sub tsmnuServiceSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuServiceSettings.Click
        frmSettingServices.GroupBox2.Enabled = True
        frmSettingServices.cmbmMainnLoggingEnabled.Enabled = True
        frmSettingServices.cmbSYNCH_DCS.Enabled = True
        frmSettingServices.cmbSynchDCSInterval.Enabled = True
        frmSettingServices.cmbxAUTOSETLOGGERCLOCK.Enabled = True
        frmSettingServices.cmbLocalLog.Enabled = True
        frmSettingServices.cmbxSenderInterval.Enabled = True
        frmSettingServices.cmbLogReadingEnabled.Enabled = True
        frmSettingServices.Show()
    End Sub

    Private Sub mnuSubMonthlyShamsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubMonthlyShamsi.Click
        frmMonthlyShamsiptr = New frmReportMonthlyshamsi
        frmMonthlyShamsiptr.Show()
    End Sub

    Private Sub tsbtnChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnChart.Click
        frmReportBySensorNameCHARTptr = New frmReportBySensorNameCHART
        frmReportBySensorNameCHARTptr.Show()
    End Sub

    Private Sub tsbtnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the address in the default handler for that URL scheme. No Handles clause is
        ' attached here.
        System.Diagnostics.Process.Start("http://203.0.113.10:82")
    End Sub

    Private Sub mnuSubChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubChart.Click
        frmReportBySensorNameCHARTptr = New frmReportBySensorNameCHART
        frmReportBySensorNameCHARTptr.Show()
    End Sub

    Private Sub tsDial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDial.Click

        Try

            ' Resets the not-sent report count to 0 before dialing. If the first write throws, it
            ' is tried once more outside any Try, so a second failure leaves this handler uncaught
            ' and Dial is never called.
            SetRegKey("Software\Lordabex\AWS\Config", "NotSentReportCount", 0)
        Catch

            SetRegKey("Software\Lordabex\AWS\Config", "NotSentReportCount", 0)
        End Try

        Try
            ' Errors from Dial are shown with a fixed prefix and do not end the handler.
            Dial()
        Catch e1 As Exception
            MsgBox("btnDial_Click1  " & e1.Message)

        End Try

    End Sub

    Private Sub _connection_state_changed(ByVal local_ip_list() As String)
        Dim KeyValue
        If My.Computer.Network.IsAvailable Then

            Dim ipstr As String =
                    String.Join(vbCrLf, local_ip_list)

            Dim aaa() As String = Split(ipstr, vbCrLf)

            KeyValue = aaa(0)
            WriteLog("Ip=" & KeyValue.ToString)
            ' One ping with a 1000 ms timeout. The sender service and timer start only when this
            ' ping succeeds.
            If My.Computer.Network.Ping(CStr(KeyValue), 1000) Then
                WriteLog("Ping: " & KeyValue.ToString)
                Try
                    Dim SenderSvc As ServiceProcess.ServiceController
                    SenderSvc = FindService("AWS Sender Service")
                    ' A service that is already running is left as is, but the start message is
                    ' still shown. If FindService returns Nothing, the Status read throws and the
                    ' Catch reports it.
                    If SenderSvc.Status = ServiceProcess.ServiceControllerStatus.Stopped Then

                        SenderSvc.Start()
                        SenderSvc.Refresh()
                    End If

                    MsgBox("start  AWS Sender Service      ")
                Catch ex As Exception
                    MsgBox("AWS Sender Service can not start : " & ex.Message)
                End Try
                ' Arms the stop cycle: tmr4Sender_Elapsed counts these 60-second ticks and stops
                ' the service on the fifth.
                tmr4Sender.Interval = 60000
                tmr4Sender.Enabled = True
            Else
                WriteLog("Can not Ping : " & KeyValue.ToString & "  ")
            End If
            Exit Sub
        Else
            MsgBox("Disconnected. ")
        End If

    End Sub


    ''' <summary>
    ''' The timer is disabled at the start of each tick, so ticks cannot overlap. On ticks 1 to 4,
    ''' index rises to 4 and the timer is re-armed. On tick 5, index reaches 5 and is reset to 0.
    ''' The service is then stopped, Disconnect runs, and the timer stays off until something
    ''' enables it again. index is a field, so its count persists across ticks.
    ''' </summary>
    Private Sub tmr4Sender_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmr4Sender.Elapsed
        Dim SenderSvc As ServiceProcess.ServiceController
        tmr4Sender.Enabled = False
        index += 1
        ' The tick count is reset once the limit is reached.
        If index >= 5 Then
            index = 0

            Try
                SenderSvc = FindService("AWS Sender Service")
                If SenderSvc IsNot Nothing Then
                    If SenderSvc.Status = ServiceProcess.ServiceControllerStatus.Running Then
                        SenderSvc.Stop()
                        SenderSvc.Refresh()
                    End If
                End If
                ' Polls every 100 ms and waits only while the status reads Running. When SenderSvc
                ' is Nothing, this loop throws and the Catch shows the stop error.
                Do While SenderSvc.Status = ServiceProcess.ServiceControllerStatus.Running
                    Thread.Sleep(100)
                    SenderSvc.Refresh()
                Loop

            Catch ex As Exception
                MsgBox("AWS Sender Service can not stop : " & ex.Message)

            End Try
            Try

                ' Disconnect runs even if stopping the service failed, because it is in its own
                ' Try after the stop block.
                Disconnect()
            Catch ex As Exception
                MsgBox("can not Disconnect : " & ex.Message)
            End Try

            tmr4Sender.Enabled = False
        Else
            tmr4Sender.Enabled = True
        End If


    End Sub

    Sub CreateConnection()

    End Sub

#Region "submenue"


    Private Sub mnuSubStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubStart.Click
        frmStartButton.btnsave.Enabled = True
        frmStartButton.Show()
    End Sub

    Private Sub mnuSubLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The four update timers are paused while the modal channel-settings dialog is open and
        ' resumed after it closes. If ShowDialog throws, the timers stay disabled.
        tmrUpdateValue.Enabled = False
        tmrUpdateLable.Enabled = False
        tmrUpdateItem.Enabled = False
        tmrGridUpdate.Enabled = False

        frmChannelsSetting.ShowDialog()
        tmrUpdateValue.Enabled = True
        tmrUpdateLable.Enabled = True
        tmrUpdateItem.Enabled = True
        tmrGridUpdate.Enabled = True
    End Sub

    Private Sub mnuSubMaxMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubMaxMin.Click
        frmMinmaxptr = New frmMaxMin
        frmMinmaxptr.Show()


    End Sub


    Private Sub mnusubheckConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region


    ''' <summary>
    ''' Same behavior as mnuSubMetar_Click, started from the toolbar.
    ''' </summary>
    Private Sub tsMetar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMetar.Click

        MetarFrmptr = New MetarFrm
        MetarFrmptr.Show()

        Try
            tsMetar.Enabled = False
            mnuSubMetar.Enabled = False
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Replaces frmSynopptr and then disables both Synop entry points. There is no Try here, unlike
    ''' the Metar handlers.
    ''' </summary>
    Private Sub tsSynop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSynop.Click
        frmSynopptr = New frmSynop
        frmSynopptr.Show()
        tsSynop.Enabled = False
        mnusubsyn.Enabled = False

    End Sub

    Private Sub mnuSubEnterData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubEnterData.Click
        frmEnterData.Show()

    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Disconnect()
    End Sub

    Private Sub mnusubSendViaSimpleEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusubSendViaSimpleEditor.Click
        frmSimpleEditorptr = New frmSimpleEditor
        frmSimpleEditorptr.ShowDialog()
    End Sub


    Private Sub mnusubReportViaSimpleEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusubReportViaSimpleEditor.Click
        frmSentSynMetViaSimpleEditor.Show()
    End Sub


    Private Sub mnuSubSendAndRecived_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubSendAndRecived.Click
        frmSendAndReceiveLogs.Show()
    End Sub

    Private Sub mnuSubEditSynop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubEditSynop.Click
        frmEditSomeSynops.Show()
    End Sub


    Private Sub tsbtnCommunication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCommunication.Click
        frmCommunication.ShowDialog()
    End Sub

    Private Sub tsmnusms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSMSConfig.Show()
    End Sub

    Private Sub tsmnuExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuExe.Click
        frmImportantEXE.Show()
    End Sub

    Private Sub mnuSunSCDataProduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSCData.Show()
    End Sub

    Private Sub mnuSunSCDataSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSCDatasave.Show()
    End Sub

    ''' <summary>
    ''' Returns the two characters after the leading 7 of the last group that starts with 7 and
    ''' comes after the cloud-cover-and-wind group or after a group starting with 5 or 6. Only
    ''' groups before "333" count. For "AAXX 12001 40754 41560 60001 70211 333 ..." with WMOcode
    ''' "40754", the result is "02". Any failure returns "".
    ''' </summary>
    Function GetPhenomenafromSynop(ByVal strSynop As String, ByVal WMOcode As String) As String

        Dim strPhe As String
        Dim SplStr() As String
        Dim SplStr2() As String
        Dim SplStr3() As String
        Dim isWeather As Boolean
        Try
            ' Starting from "" means that every path which finds no qualifying 7-group, or which
            ' throws, returns an empty string.
            strPhe = ""
            ' Only the text after the first occurrence of WMOcode is used, and it stops at the
            ' next occurrence if there is one. When the code is absent, SplStr3(1) is out of range
            ' and the Catch returns "".
            SplStr3 = Split(strSynop, WMOcode)
            strSynop = SplStr3(1)
            strSynop = strSynop.Replace(vbCrLf, " ")
            ' The cut is made at the first "333" substring, wherever it appears in the remaining
            ' text.
            SplStr = Split(strSynop, "333")
            strSynop = SplStr(0)
            ' The text after the station code starts with a space, so SplStr2(0) is "" and the
            ' first real group is SplStr2(1). For " 41560 60001 70211 " this gives "", "41560",
            ' "60001", "70211", "".
            SplStr2 = Split(strSynop, " ")
            isWeather = False
            ' The search runs only when the second character of the first group is 1 or 4. For
            ' "41560" that character is "1", so the search goes ahead.
            If Mid(SplStr2(1), 2, 1) = "1" Or Mid(SplStr2(1), 2, 1) = "4" Then

                ' Later matches overwrite strPhe, so the last qualifying 7-group wins. The
                ' trailing empty element makes Mid return "", which matches nothing.
                For i As Integer = 1 To SplStr2.Count - 1
                    If Mid(SplStr2(i), 1, 1) = "5" Or Mid(SplStr2(i), 1, 1) = "6" Then
                        isWeather = True
                    ElseIf Mid(SplStr2(i), 1, 1) = "7" And (isWeather Or i > 2) Then
                        strPhe = Mid(SplStr2(i), 2, 2)
                    End If

                Next
            End If
        Catch

        End Try


        ' Returns two characters at most. A qualifying group such as "7" alone yields "".
        Return strPhe

    End Function


End Class
