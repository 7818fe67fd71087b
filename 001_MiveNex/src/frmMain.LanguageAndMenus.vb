' Switches the main form's visible captions between English and Farsi and opens other forms from
' the menus and toolbar. setToEnglish and setToFarsi assign the Text of menus, toolbar buttons,
' labels, tabs, check boxes and the form title from two parallel resource classes, one per
' language, so the two methods must list the same controls. Most click handlers just show a form.
' The synop handler instead keeps a new window in a module field and disables its entry points,
' and the logger configuration handler pauses four refresh timers around a modal dialog. The
' disconnect handler reads the unsent report count from the database layer, stores it in the
' registry and writes it to the log.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dialing is done by mduDialing.Dial. Any exception it raises is caught and shown in a message
    ''' box whose text starts with the fixed prefix "btnDial_Click1", followed by the exception
    ''' message.
    ''' </summary>
    Private Sub mnusubDial_Click(sender As Object, e As EventArgs) Handles mnusubDial.Click
        Try
            mduDialing.Dial()
        Catch ex As Exception
            MsgBox("btnDial_Click1  " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads each caption from the English resource class. All assignments share one Try with an
    ''' empty Catch, so if one assignment throws, the controls after it keep their previous text and
    ''' no error is reported. Every control added here needs a matching line in setToFarsi, or
    ''' switching language leaves it in the old language.
    ''' </summary>
    Private Sub setToEnglish()

        Try


            ' Top-level menu captions come first, then the submenu items grouped by parent menu.
            mnuSystem.Text = My.Resources.RsrcfrmMainEng.mnuSystem
            mnuDatalogger.Text = My.Resources.RsrcfrmMainEng.mnuDatalogger
            mnuReports.Text = My.Resources.RsrcfrmMainEng.mnuReports
            mnuStandardReport.Text = My.Resources.RsrcfrmMainEng.mnuStandardReport
            mnuWindANDIMportantP.Text = My.Resources.RsrcfrmMainEng.mnuWindANDIMportantP

            mnuForcast.Text = My.Resources.RsrcfrmMainEng.mnuForcast

            mnuHelp.Text = My.Resources.RsrcfrmMainEng.mnuHelp

            mnuSubLogin.Text = My.Resources.RsrcfrmMainEng.mnuSubLogin
            mnuSubLogOut.Text = My.Resources.RsrcfrmMainEng.mnuSubLogOut
            mnuSubStart.Text = My.Resources.RsrcfrmMainEng.mnuSubStart
            mnuSubExit.Text = My.Resources.RsrcfrmMainEng.mnuSubExit

            mnuSubtsLoggerConfiguration.Text = My.Resources.RsrcfrmMainEng.mnuSubtsLoggerConfiguration
            mnuSubStation.Text = My.Resources.RsrcfrmMainEng.mnuSubStation
            mnuSubVoiceAlarm.Text = My.Resources.RsrcfrmMainEng.mnuSubVoiceAlarm
            mnuSubUsers.Text = My.Resources.RsrcfrmMainEng.mnuSubUsers
            mnuSubSettingStandard.Text = My.Resources.RsrcfrmMainEng.mnuSubSettingStandard
            tsmnuServiceSettings.Text = My.Resources.RsrcfrmMainEng.tsmnuServiceSettings
            tsmnuExe.Text = My.Resources.RsrcfrmMainEng.tsmnuExe


            mnuSubPressureTemperature.Text = My.Resources.RsrcfrmMainEng.mnuSubPressureTemperature
            mnuSubReportByDateTime.Text = My.Resources.RsrcfrmMainEng.mnuSubReportByDateTime
            tsmnuReportBySensor.Text = My.Resources.RsrcfrmMainEng.tsmnuReportBySensor
            mnuSubReportByMonth.Text = My.Resources.RsrcfrmMainEng.mnuSubReportByMonth
            mnuSubReportByYear.Text = My.Resources.RsrcfrmMainEng.mnuSubReportByYear
            mnuSubMonthlyShamsi.Text = My.Resources.RsrcfrmMainEng.mnuSubMonthlyShamsi

            mnuSubMetar.Text = My.Resources.RsrcfrmMainEng.mnuSubMetar
            mnuSubClimat.Text = My.Resources.RsrcfrmMainEng.mnuSubClimat
            mnuSubBouy.Text = My.Resources.RsrcfrmMainEng.mnuSubBouy
            mnusubsyn.Text = My.Resources.RsrcfrmMainEng.mnusubsyn
            mnuSubMaxMin.Text = My.Resources.RsrcfrmMainEng.mnuSubMaxMin

            mnuSubEnterData.Text = My.Resources.RsrcfrmMainEng.mnuSubEnterData
            mnuSubEditor.Text = My.Resources.RsrcfrmMainEng.mnuSubEditor
            mnuSubSentSynMet.Text = My.Resources.RsrcfrmMainEng.mnuSubSentSynMet
            mnuSubSendAndRecived.Text = My.Resources.RsrcfrmMainEng.mnuSubSendAndRecived
            mnuSubEditSynop.Text = My.Resources.RsrcfrmMainEng.mnuSubEditSynop

            mnuSubLocalRutine.Text = My.Resources.RsrcfrmMainEng.mnuSubLocalRutine
            mnuSubAboutSystem.Text = My.Resources.RsrcfrmMainEng.mnuSubAboutSystem

            '**********TOOL BAR
            tsLogin.Text = My.Resources.RsrcfrmMainEng.tsLogin
            ' The control field is tsLogOut and the resource key is tsLogout. Visual Basic
            ' resolves names case-insensitively, so both spellings refer to the same members.
            tsLogOut.Text = My.Resources.RsrcfrmMainEng.tsLogout
            tsLoggerConfiguration.Text = My.Resources.RsrcfrmMainEng.tsLoggerConfiguration
            ToolSYearly.Text = My.Resources.RsrcfrmMainEng.ToolSYearly
            ToolStripButton8.Text = My.Resources.RsrcfrmMainEng.ToolStripButton8
            tsReports.Text = My.Resources.RsrcfrmMainEng.tsReports
            tsDial.Text = My.Resources.RsrcfrmMainEng.tsDial
            tsSynop.Text = My.Resources.RsrcfrmMainEng.tsSynop
            tsMetar.Text = My.Resources.RsrcfrmMainEng.tsMetar
            tsbtnCommunication.Text = My.Resources.RsrcfrmMainEng.tsbtnCommunication

            '**********ASLI **************
            lblOpenFormtxt.Text = My.Resources.RsrcfrmMainEng.lblOpenFormtxt
            lblLastUpdatetxt.Text = My.Resources.RsrcfrmMainEng.lblLastUpdatetxt
            gboxChanList.Text = My.Resources.RsrcfrmMainEng.gboxChanList
            TabPage1.Text = My.Resources.RsrcfrmMainEng.TabPage1
            tabShow.Text = My.Resources.RsrcfrmMainEng.TabShow
            chbxMajazi.Text = My.Resources.RsrcfrmMainEng.chbxMajazi
            lblpic.Text = My.Resources.RsrcfrmMainEng.lblpic
            chbZoom.Text = My.Resources.RsrcfrmMainEng.chbZoom


            mnuSubAddStation.Text = My.Resources.RsrcfrmMainEng.mnuSubAddStation
            mnusubReportViaSimpleEditor.Text = My.Resources.RsrcfrmMainEng.mnusubReportViaSimpleEditor
            mnusubSendViaSimpleEditor.Text = My.Resources.RsrcfrmMainEng.mnusubSendViaSimpleEditor
            ' Me.Text is the form's own title bar caption. It is taken from a resource entry that
            ' is also named Text.
            Me.Text = My.Resources.RsrcfrmMainEng.Text

            ' The field mnusubDial and the key mnuSubDial differ only in letter case, which Visual
            ' Basic treats as the same name.
            mnusubDial.Text = My.Resources.RsrcfrmMainEng.mnuSubDial
            mnuSubCommunication.Text = My.Resources.RsrcfrmMainEng.mnuSubCommunication
            mnuSubLanguage.Text = My.Resources.RsrcfrmMainEng.mnuSubLanguage
            mnuRunWay.Text = My.Resources.RsrcfrmMainEng.mnuRunWay

            mnusubConnection.Text = My.Resources.RsrcfrmMainEng.mnuSubConnection
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Mirrors setToEnglish control for control but reads the Farsi resource class. It keeps the
    ''' same single Try with an empty Catch, so an assignment that throws leaves the remaining
    ''' controls unchanged. The form title is set near the end here rather than before mnusubDial,
    ''' which has no effect on the result.
    ''' </summary>
    Private Sub setToFarsi()

        Try

            ' Each resource property must exist in both resource classes under the same name,
            ' because each method refers to it by that name.
            mnuSystem.Text = My.Resources.RsrcfrmMainFarsi.mnuSystem
            mnuDatalogger.Text = My.Resources.RsrcfrmMainFarsi.mnuDatalogger
            mnuReports.Text = My.Resources.RsrcfrmMainFarsi.mnuReports
            mnuStandardReport.Text = My.Resources.RsrcfrmMainFarsi.mnuStandardReport
            mnuWindANDIMportantP.Text = My.Resources.RsrcfrmMainFarsi.mnuWindANDIMportantP

            mnuForcast.Text = My.Resources.RsrcfrmMainFarsi.mnuForcast

            mnuHelp.Text = My.Resources.RsrcfrmMainFarsi.mnuHelp


            mnuSubLogin.Text = My.Resources.RsrcfrmMainFarsi.mnuSubLogin
            mnuSubLogOut.Text = My.Resources.RsrcfrmMainFarsi.mnuSubLogOut
            mnuSubStart.Text = My.Resources.RsrcfrmMainFarsi.mnuSubStart
            mnuSubExit.Text = My.Resources.RsrcfrmMainFarsi.mnuSubExit

            mnuSubtsLoggerConfiguration.Text = My.Resources.RsrcfrmMainFarsi.mnuSubtsLoggerConfiguration
            mnuSubStation.Text = My.Resources.RsrcfrmMainFarsi.mnuSubStation
            mnuSubVoiceAlarm.Text = My.Resources.RsrcfrmMainFarsi.mnuSubVoiceAlarm
            mnuSubUsers.Text = My.Resources.RsrcfrmMainFarsi.mnuSubUsers
            mnuSubSettingStandard.Text = My.Resources.RsrcfrmMainFarsi.mnuSubSettingStandard
            tsmnuServiceSettings.Text = My.Resources.RsrcfrmMainFarsi.tsmnuServiceSettings
            tsmnuExe.Text = My.Resources.RsrcfrmMainFarsi.tsmnuExe


            mnuSubPressureTemperature.Text = My.Resources.RsrcfrmMainFarsi.mnuSubPressureTemperature
            mnuSubReportByDateTime.Text = My.Resources.RsrcfrmMainFarsi.mnuSubReportByDateTime
            tsmnuReportBySensor.Text = My.Resources.RsrcfrmMainFarsi.tsmnuReportBySensor
            mnuSubReportByMonth.Text = My.Resources.RsrcfrmMainFarsi.mnuSubReportByMonth
            mnuSubReportByYear.Text = My.Resources.RsrcfrmMainFarsi.mnuSubReportByYear

            mnuSubMonthlyShamsi.Text = My.Resources.RsrcfrmMainFarsi.mnuSubMonthlyShamsi

            mnuSubMetar.Text = My.Resources.RsrcfrmMainFarsi.mnuSubMetar
            mnuSubClimat.Text = My.Resources.RsrcfrmMainFarsi.mnuSubClimat
            mnuSubBouy.Text = My.Resources.RsrcfrmMainFarsi.mnuSubBouy
            mnusubsyn.Text = My.Resources.RsrcfrmMainFarsi.mnusubsyn
            mnuSubMaxMin.Text = My.Resources.RsrcfrmMainFarsi.mnuSubMaxMin

            mnuSubEnterData.Text = My.Resources.RsrcfrmMainFarsi.mnuSubEnterData
            mnuSubEditor.Text = My.Resources.RsrcfrmMainFarsi.mnuSubEditor
            mnuSubSentSynMet.Text = My.Resources.RsrcfrmMainFarsi.mnuSubSentSynMet
            mnuSubSendAndRecived.Text = My.Resources.RsrcfrmMainFarsi.mnuSubSendAndRecived
            mnuSubEditSynop.Text = My.Resources.RsrcfrmMainFarsi.mnuSubEditSynop

            mnuSubLocalRutine.Text = My.Resources.RsrcfrmMainFarsi.mnuSubLocalRutine
            mnuSubAboutSystem.Text = My.Resources.RsrcfrmMainFarsi.mnuSubAboutSystem

            '**********TOOLBBAR
            tsLogin.Text = My.Resources.RsrcfrmMainFarsi.tsLogin
            ' tsLogout is matched to tsLogOut case-insensitively, as in setToEnglish.
            tsLogOut.Text = My.Resources.RsrcfrmMainFarsi.tsLogout

            tsLoggerConfiguration.Text = My.Resources.RsrcfrmMainFarsi.tsLoggerConfiguration
            ToolSYearly.Text = My.Resources.RsrcfrmMainFarsi.ToolSYearly
            ToolStripButton8.Text = My.Resources.RsrcfrmMainFarsi.ToolStripButton8
            tsReports.Text = My.Resources.RsrcfrmMainFarsi.tsReports

            tsDial.Text = My.Resources.RsrcfrmMainFarsi.tsDial
            tsSynop.Text = My.Resources.RsrcfrmMainFarsi.tsSynop
            tsMetar.Text = My.Resources.RsrcfrmMainFarsi.tsMetar
            tsbtnCommunication.Text = My.Resources.RsrcfrmMainFarsi.tsbtnCommunication


            '********************* ASLI
            lblOpenFormtxt.Text = My.Resources.RsrcfrmMainFarsi.lblOpenFormtxt
            lblLastUpdatetxt.Text = My.Resources.RsrcfrmMainFarsi.lblLastUpdatetxt
            gboxChanList.Text = My.Resources.RsrcfrmMainFarsi.gboxChanList
            TabPage1.Text = My.Resources.RsrcfrmMainFarsi.TabPage1
            tabShow.Text = My.Resources.RsrcfrmMainFarsi.TabShow
            chbxMajazi.Text = My.Resources.RsrcfrmMainFarsi.chbxMajazi
            lblpic.Text = My.Resources.RsrcfrmMainFarsi.lblpic
            chbZoom.Text = My.Resources.RsrcfrmMainFarsi.chbZoom


            mnuSubAddStation.Text = My.Resources.RsrcfrmMainFarsi.mnuSubAddStation
            mnusubReportViaSimpleEditor.Text = My.Resources.RsrcfrmMainFarsi.mnusubReportViaSimpleEditor
            mnusubSendViaSimpleEditor.Text = My.Resources.RsrcfrmMainFarsi.mnusubSendViaSimpleEditor

            mnusubDial.Text = My.Resources.RsrcfrmMainFarsi.mnuSubDial
            mnuSubCommunication.Text = My.Resources.RsrcfrmMainFarsi.mnuSubCommunication
            mnuSubLanguage.Text = My.Resources.RsrcfrmMainFarsi.mnuSubLanguage
            mnuRunWay.Text = My.Resources.RsrcfrmMainFarsi.mnuRunWay
            ' Sets the window title from the Farsi resource entry named Text.
            Me.Text = My.Resources.RsrcfrmMainFarsi.Text

            mnusubConnection.Text = My.Resources.RsrcfrmMainFarsi.mnuSubConnection

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Creates a fresh frmSynop on every click and stores it in mdlConfig.frmSynopptr, so other
    ''' code can reach the open window through that field.
    ''' </summary>
    Private Sub mnusubsyn_Click(sender As Object, e As EventArgs) Handles mnusubsyn.Click
        Try
            mdlConfig.frmSynopptr = New frmSynop
            frmSynopptr.Show()

            ' Disabling both the toolbar button and the menu item keeps a second synop window from
            ' being opened through either route. Nothing in this handler turns them back on.
            tsSynop.Enabled = False
            mnusubsyn.Enabled = False

        Catch ex As Exception
            ' The message box prefix names this handler, so the message shows where the failure
            ' happened.
            MsgBox("mnusubsyn_Click  " & ex.Message)
        End Try
    End Sub

    Private Sub mnuSubLanguage_Click(sender As Object, e As EventArgs) Handles mnuSubLanguage.Click
        ' Calling Show on the form class uses its default instance. Repeated clicks bring up the
        ' same instance instead of creating new ones.
        frmLanguageMnu.Show()
    End Sub

    Private Sub mnuSubAddStation_Click(sender As Object, e As EventArgs) Handles mnuSubAddStation.Click
        ' Opens the same modal dialog as mnuSubStation_Click. The main form is blocked until the
        ' dialog closes.
        frmWMOCode.ShowDialog()
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is wired up in code. Each call replaces
    ''' mduMain.frmHaftegiptr with a new frmHaftegiA, and any exception is discarded.
    ''' </summary>
    Private Sub mnuSubHaftegi_Click(sender As Object, e As EventArgs)

        Try
            mduMain.frmHaftegiptr = New frmHaftegiA
            mduMain.frmHaftegiptr.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub mnuSubShamsiSensor_Click(sender As Object, e As EventArgs) Handles mnuSubShamsiSensor.Click
        frmshamsisensor.Show()
    End Sub

    ''' <summary>
    ''' Stops the value, label, item and grid timers before the modal channel settings dialog opens,
    ''' then starts them again after it closes.
    ''' </summary>
    Private Sub mnuSubtsLoggerConfiguration_Click(sender As Object, e As EventArgs) Handles mnuSubtsLoggerConfiguration.Click

        ' Windows Forms timers keep ticking while a modal dialog is up, because ShowDialog runs
        ' its own message loop. Turning them off prevents refreshes while channel settings are
        ' being edited.
        tmrUpdateValue.Enabled = False
        tmrUpdateLable.Enabled = False
        tmrUpdateItem.Enabled = False
        tmrGridUpdate.Enabled = False

        frmChannelsSetting.ShowDialog()

        ' The timers are switched back on whether or not they were running before the dialog
        ' opened.
        tmrUpdateValue.Enabled = True
        tmrUpdateLable.Enabled = True
        tmrUpdateItem.Enabled = True
        tmrGridUpdate.Enabled = True
    End Sub

    Private Sub mnuSubStation_Click(sender As Object, e As EventArgs) Handles mnuSubStation.Click
        ' Opens the same dialog as the Add Station menu item, through the form's default instance.
        frmWMOCode.ShowDialog()
    End Sub
    Private Sub mnusubConnection_Click(sender As Object, e As EventArgs) Handles mnusubConnection.Click
        ' Non-modal, so the connection check window stays open while the main form remains usable.
        frmCheckConnection.Show()
    End Sub
    Private Sub mnuSubMohasebati_Click(sender As Object, e As EventArgs)
        frmMohasebati.Show()
    End Sub
    Private Sub mnuForcast_Click(sender As Object, e As EventArgs) Handles mnuForcast.Click
        frmForecast.Show()
    End Sub
    Private Sub tsmnuCommunicationMessageHeader_Click(sender As Object, e As EventArgs) Handles tsmnuCommunicationMessageHeader.Click
        frmCommunicationMSGHeader.Show()
    End Sub
    ''' <summary>
    ''' Counts the reports the stored procedure wrapper returns as not sent. For example, three
    ''' unsent rows store NotSentReportCount = 3 in the registry and log "NotSentReportCount = 3".
    ''' </summary>
    Private Sub tsDisconnenct_Click(sender As Object, e As EventArgs) Handles tsDisconnenct.Click
        ' The DataTable starts empty, and usp_tblReports_Select_NotSent fills it in place through
        ' its parameter.
        Dim DTNotSentReports As DataTable = New DataTable
        mduMain.DatabaseLayer.usp_tblReports_Select_NotSent(DTNotSentReports)
        Try
            ' A failure to write the registry value is discarded, and the log line below is still
            ' written with the same count.
            mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "NotSentReportCount", DTNotSentReports.Rows.Count)
        Catch ex As Exception

        End Try

        mduMain.WriteLog("NotSentReportCount = " & DTNotSentReports.Rows.Count)
    End Sub

    ''' <summary>
    ''' Launches the external Luncher.exe program.
    ''' </summary>
    Private Sub بروزرسانیToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles بروزرسانیToolStripMenuItem.Click
        Try
            ' DirectoryPath is the folder the running executable lives in, not the current working
            ' directory, so the launcher is found next to this program.
            System.Diagnostics.Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Luncher.exe"))
        Catch ex As Exception
            ' Any exception from Process.Start produces this same message, whatever its actual
            ' cause.
            MsgBox("the updater exe is not exist.")
        End Try
    End Sub
End Class
