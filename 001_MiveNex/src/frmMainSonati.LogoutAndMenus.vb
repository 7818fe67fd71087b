' Handles logout and the menu and toolbar commands of the main form, with string comparisons in
' this file made case-insensitive by Option Compare Text. Both logout handlers run the same
' sequence: they put menus in the logged-out state, clear the stored username, close any child
' forms opened through the shared pointer variables, and disable the Synop and Metar commands on
' this form and on frmMain. The other handlers open forms in one of three ways: a fresh instance
' kept in a pointer variable, a default form instance, or a modal ShowDialog that blocks until the
' child closes. The Synop and Metar openers disable their own toolbar button and menu item after
' showing the form, so the same command cannot be clicked again from this form until something
' else re-enables it.
Option Compare Text

Imports MiveNex.SerialPortChannels
Imports MiveNex.MetarAndSynop
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class frmMainSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves only the two login commands enabled and disables every other listed command,
    ''' including logout itself. tsLogOut_Click repeats this body step for step, so any change here
    ''' must be copied there to keep the menu and toolbar paths identical.
    ''' </summary>
    Private Sub mnuSubLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubLogOut.Click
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
        tsmnuSensors.Enabled = False
        mnuSubMaxMin.Enabled = False
        mnuSubEditor.Enabled = False
        tsSynop.Enabled = False
        tsMetar.Enabled = False
        mnuSubEnterData.Enabled = False
        mnuSubEditSynop.Enabled = False
        ' Writes an empty username to the registry config key and blanks the status label. If
        ' either step throws, the user sees message _0179 in the language read from that same key,
        ' and logout still continues with the closes below.
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "Username", "")
            tssUsername.Text = ""
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0179", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))))
        End Try

        ' Each child form gets its own Try with an empty Catch. A pointer that is Nothing raises
        ' NullReferenceException on Close, and this layout makes sure that one failure cannot skip
        ' the remaining closes.
        Try
            MetarFrmptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmSynopptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmBuoyptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmMinmaxptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmClimatptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmLocalRoutine.Close()
        Catch ex As Exception

        End Try
        ' These two closes share one Try, so if the pointer's Close throws, the default
        ' frmChannelsSetting instance is left open.
        Try
            frmChannelsSettingptr.Close()
            frmChannelsSetting.Close()
        Catch ex As Exception

        End Try

        Try
            frmChannelsSettingSonati.Close()
        Catch ex As Exception

        End Try
        ' Disables the same commands on the frmMain default instance, so neither main form offers
        ' Synop or Metar after logout. Failures are only logged, because the user has no action to
        ' take.
        Try
            frmMain.tsSynop.Enabled = False
            frmMain.mnusubsyn.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" + ex.Message)
        End Try
        ' Re-disables this form's Synop pair, which was already set to False above. The value
        ' stays False whether or not this step runs.
        Try
            tsSynop.Enabled = False
            mnusubsyn.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" + ex.Message)
        End Try
        Try
            frmMain.tsMetar.Enabled = False
            frmMain.mnuSubMetar.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" + ex.Message)
        End Try
        Try
            tsMetar.Enabled = False
            mnuSubMetar.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar logout, identical to mnuSubLogOut_Click. Keep the two bodies in sync.
    ''' </summary>
    Private Sub tsLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLogOut.Click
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
        tsmnuSensors.Enabled = False
        mnuSubMaxMin.Enabled = False
        mnuSubEditor.Enabled = False
        tsSynop.Enabled = False
        tsMetar.Enabled = False
        mnuSubEnterData.Enabled = False
        mnuSubEditSynop.Enabled = False
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "Username", "")
            tssUsername.Text = ""
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0179", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))))
        End Try
        Try
            MetarFrmptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmSynopptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmBuoyptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmMinmaxptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmClimatptr.Close()
        Catch ex As Exception

        End Try
        Try
            frmLocalRoutine.Close()
        Catch ex As Exception

        End Try
        Try
            frmChannelsSettingptr.Close()
            frmChannelsSetting.Close()
        Catch ex As Exception

        End Try

        Try
            frmChannelsSettingSonati.Close()
        Catch ex As Exception

        End Try
        Try
            frmMain.tsSynop.Enabled = False
            frmMain.mnusubsyn.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" + ex.Message)
        End Try
        Try
            tsSynop.Enabled = False
            mnusubsyn.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" + ex.Message)
        End Try
        Try
            frmMain.tsMetar.Enabled = False
            frmMain.mnuSubMetar.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" + ex.Message)
        End Try
        Try
            tsMetar.Enabled = False
            mnuSubMetar.Enabled = False
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" + ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each click creates a new chart form and overwrites the pointer. An earlier chart window
    ''' stays open, but the pointer no longer refers to it.
    ''' </summary>
    Private Sub tsbtnChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnChart.Click
        frmReportBySensorNameCHARTptr = New frmReportBySensorNameCHART
        frmReportBySensorNameCHARTptr.Show()
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached elsewhere. It opens the address
    ''' with the default shell handler through Process.Start.
    ''' </summary>
    Private Sub tsbtnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://203.0.113.10:82")
    End Sub
    ''' <summary>
    ''' Enables the save button on the default frmStartButton instance before showing it, whatever
    ''' state the button was left in last time.
    ''' </summary>
    Private Sub mnuSubStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubStart.Click
        frmStartButton.btnsave.Enabled = True
        frmStartButton.Show()
    End Sub

    ''' <summary>
    ''' Opens the station-code form modally, so the main form is blocked until it closes.
    ''' </summary>
    Private Sub mnuSubAddStation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubAddStation.Click
        frmWMOCode.ShowDialog()
    End Sub

    ''' <summary>
    ''' Empty and not attached through Handles, so it has no effect.
    ''' </summary>
    Private Sub mnuSubaaeditStation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuSubVoiceAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubVoiceAlarm.Click
        ' Uses a new notification form each time, shown modally, and keeps it in the shared
        ' pointer.
        frmNewNotifyptr = New frmNewNotify
        frmNewNotifyptr.ShowDialog()
    End Sub


    ''' <summary>
    ''' Modal default instance, so the same users-and-groups form object is reused on each open.
    ''' </summary>
    Private Sub mnuSubUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubUsers.Click
        frmGroupsUsers.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shown modelessly from its default instance. Logout does not close it.
    ''' </summary>
    Private Sub tsmnuServiceSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuServiceSettings.Click
        frmSettingServices.Show()
    End Sub
    ''' <summary>
    ''' Like the chart handler, each click gives a new report window and replaces the pointer.
    ''' </summary>
    Private Sub tsmnuReportBySensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuReportBySensor.Click
        frmReportBySensorNameptr = New frmReportBySensorName
        frmReportBySensorNameptr.Show()
    End Sub
    Private Sub mnuSubPressureTemperature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubPressureTemperature.Click
        frmPressuretemperatureReportptr = New frmPressuretemperatureReport
        frmPressuretemperatureReportptr.Show()
    End Sub
    Private Sub mnuSubreportByDateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubReportByDateTime.Click
        frmDateTimeptr = New frmDateTime
        frmDateTimeptr.Show()
    End Sub
    Private Sub mnuSubReportByMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubReportByMonth.Click
        frmReportMonthlyptr = New frmReportMonthly
        frmReportMonthlyptr.Show()
    End Sub

    Private Sub mnuSubReportByYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubReportByYear.Click
        frmYearlyReportptr = New frmYearlyReport
        frmYearlyReportptr.Show()
    End Sub

    Private Sub mnuSubChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubChart.Click
        frmReportBySensorNameCHARTptr = New frmReportBySensorNameCHART
        frmReportBySensorNameCHARTptr.Show()
    End Sub

    ''' <summary>
    ''' Modal, so the report listing must be closed before the main form responds again.
    ''' </summary>
    Private Sub mnuSubSentSynMet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubSentSynMet.Click
        frmSentSynMetptr = New frmSentSynMet
        frmSentSynMetptr.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows a new Synop form and then disables both Synop entry points. Logout closes the form
    ''' through frmSynopptr, so only the most recent instance is reached. The empty Catch hides any
    ''' failure to change the enabled state.
    ''' </summary>
    Private Sub mnusubsyn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusubsyn.Click
        frmSynopptr = New frmSynop
        frmSynopptr.Show()
        Try
            tsSynop.Enabled = False
            mnusubsyn.Enabled = False
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the Synop handler for Metar: a new instance goes into MetarFrmptr, which logout
    ''' closes, and both Metar commands are disabled.
    ''' </summary>
    Private Sub mnuSubMetar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubMetar.Click
        MetarFrmptr = New MetarFrm
        MetarFrmptr.Show()
        Try
            tsMetar.Enabled = False
            mnuSubMetar.Enabled = False
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' A new climate form is shown modally, and its pointer is what logout later tries to close.
    ''' </summary>
    Private Sub mnuSubClimat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubClimat.Click
        frmClimatptr = New frmClimat
        frmClimatptr.ShowDialog()
    End Sub
    Private Sub mnuSubBouy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubBouy.Click
        ' Errors while creating or showing the buoy form are reported in a message box.
        Try
            ' The pointer is assigned before ShowDialog, so logout can reach this form through
            ' frmBuoyptr even after it has been dismissed.
            frmBuoyptr = New frmBuoy
            frmBuoyptr.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub tsmnuSensors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuSensors.Click
        ' Opens the same channel-settings form instance that logout closes, shown modally here.
        frmChannelsSettingSonati.ShowDialog()
    End Sub

    ''' <summary>
    ''' The new instance goes into frmMinmaxptr, which logout closes.
    ''' </summary>
    Private Sub mnuSubMaxMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubMaxMin.Click
        frmMinmaxptr = New frmMaxMin
        frmMinmaxptr.Show()
    End Sub

    ''' <summary>
    ''' Toolbar twin of mnusubsyn_Click with the same steps, including disabling both Synop
    ''' commands.
    ''' </summary>
    Private Sub tsSynop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSynop.Click
        frmSynopptr = New frmSynop
        frmSynopptr.Show()
        Try
            tsSynop.Enabled = False
            mnusubsyn.Enabled = False
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar twin of mnuSubMetar_Click.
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
    Private Sub mnuSubEnterData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubEnterData.Click
        frmEnterData.Show()
    End Sub
    ''' <summary>
    ''' Any exception from Dial is shown to the user, prefixed with the handler tag, instead of
    ''' propagating.
    ''' </summary>
    Private Sub tsDial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDial.Click
        Try
            Dial()

        Catch ex As Exception
            MsgBox("btnDial_Click1  " + ex.Message)
        End Try
    End Sub

    Private Sub mnusubSimpleEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusubSimpleEditor.Click
        ' Points frmSimpleEditorptr at the default instance, so code using the pointer reaches the
        ' same window that is shown here.
        frmSimpleEditorptr = frmSimpleEditor
        frmSimpleEditor.Show()
    End Sub

    Private Sub mnusubReportViaSimpleEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusubReportViaSimpleEditor.Click
        frmSentSynMetViaSimpleEditor.Show()

    End Sub

    ''' <summary>
    ''' Opens the default log viewer form modelessly. Repeated clicks reuse the same instance.
    ''' </summary>
    Private Sub نمایشگزارشهایSCDataBufrLogsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles نمایشگزارشهایSCDataBufrLogsToolStripMenuItem.Click
        frmSendAndReceiveLogs.Show()
    End Sub

    ''' <summary>
    ''' Modal editor for stored Synop entries. Logout disables this menu item.
    ''' </summary>
    Private Sub mnuSubEditSynop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubEditSynop.Click
        frmEditSomeSynops.ShowDialog()
    End Sub

    Private Sub tsbtnCommunication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCommunication.Click
        frmCommunication.ShowDialog()
    End Sub


    Private Sub tsmnuExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuExe.Click
        frmImportantEXE.Show()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached elsewhere.
    ''' </summary>
    Private Sub تولیدSCDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSCData.Show()
    End Sub

    ''' <summary>
    ''' Has no Handles clause either, and it shows the default frmSCDatasave instance.
    ''' </summary>
    Private Sub ذخیرهSCDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSCDatasave.Show()
    End Sub
End Class
