' Handles the events of a settings form: it shows a derived send interval, restarts a fixed set of
' Windows services, switches control captions between English and Farsi resources, and opens
' helper forms. The shared field senderIntervalMs is set only by the sampling-interval handler
' from cmbxSenderInterval, and both interval handlers read it to write the same seconds and
' minutes to lblEqual and lblMin. StopStartServise works in two phases with a two-second pause
' between them. It stops five services, looked up by name in a fixed order, waiting for each to
' reach Stopped, and then starts them in the same order. The protocol combo decides both whether
' btnxaria is visible and which form that button opens. Option Compare Text makes the string
' comparisons against cmbProtocolID ignore case.
Option Compare Text
Imports System.ServiceProcess
Imports System.ServiceProcess.ServiceController
Imports Microsoft.VisualBasic.Devices
Imports System.Data.SqlClient
Partial Public Class frmSettingServices
    Inherits System.Windows.Forms.Form

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub cmbSynchDCSInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSynchDCSInterval.SelectedIndexChanged
        ' senderIntervalMs is in ms and the selected item is a count, so dividing by 1000 gives
        ' seconds. For example, 10000 ms × 6 = 60000 ms, which shows as 60 here and 1 in lblMin.
        ' The result depends on the item converting to a number under late binding.
        lblEqual.Text = (senderIntervalMs * cmbSynchDCSInterval.SelectedItem) / 1000
        lblMin.Text = ((senderIntervalMs * cmbSynchDCSInterval.SelectedItem) / 1000) / 60
    End Sub
    ''' <summary>
    ''' The interval is read from cmbxSenderInterval, not from the control this handler is attached
    ''' to. An index outside 0 to 7, -1 included (nothing selected), leaves senderIntervalMs at its
    ''' previous value.
    ''' </summary>
    Private Sub cmbOnlineSamplingInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOnlineSamplingInterval.SelectedIndexChanged
        ' Index 0 maps to 5 seconds and index 7 to 10 minutes, rising through 10, 20, 30, 60, 180
        ' and 300 seconds between them, so the item order in cmbxSenderInterval must match this
        ' table.
        If cmbxSenderInterval.SelectedIndex = 0 Then
            senderIntervalMs = 5000
        ElseIf cmbxSenderInterval.SelectedIndex = 1 Then
            senderIntervalMs = 10000
        ElseIf cmbxSenderInterval.SelectedIndex = 2 Then
            senderIntervalMs = 20000
        ElseIf cmbxSenderInterval.SelectedIndex = 3 Then
            senderIntervalMs = 30000
        ElseIf cmbxSenderInterval.SelectedIndex = 4 Then
            senderIntervalMs = 60000
        ElseIf cmbxSenderInterval.SelectedIndex = 5 Then
            senderIntervalMs = 180000
        ElseIf cmbxSenderInterval.SelectedIndex = 6 Then
            senderIntervalMs = 300000
        ElseIf cmbxSenderInterval.SelectedIndex = 7 Then
            senderIntervalMs = 600000
        End If
        ' Uses the same formula as cmbSynchDCSInterval_SelectedIndexChanged, so the labels stay
        ' consistent whichever combo changes. For example, index 4 gives 60000 ms, and with a
        ' selected item of 5 lblEqual shows 300 and lblMin shows 5.
        lblEqual.Text = (senderIntervalMs * cmbSynchDCSInterval.SelectedItem) / 1000
        lblMin.Text = ((senderIntervalMs * cmbSynchDCSInterval.SelectedItem) / 1000) / 60
    End Sub

    ''' <summary>
    ''' Restarts the five services by stopping all of them before starting any. Each stop and each
    ''' start runs in its own Try with an empty Catch, so an exception for one service is swallowed
    ''' and the method goes on to the next block. The caller gets no signal of which steps failed.
    ''' </summary>
    Public Sub StopStartServise()

        Try
            Dim serviceMain As ServiceController
            ' The IsNot Nothing test guards only the Stop call. For a lookup that returns Nothing,
            ' the Status read in the While below throws, and control passes to the empty Catch.
            serviceMain = mdlConfig.FindService("AWS Main Service")
            If serviceMain IsNot Nothing Then
                If serviceMain.Status = ServiceControllerStatus.Running Then
                    serviceMain.Stop()
                    ' ServiceController caches Status. Refresh updates it so the While below sees
                    ' StopPending or Stopped instead of the Running value read before Stop was
                    ' called.
                    serviceMain.Refresh()
                End If
            End If
            ' WaitForStatus is called without a timeout, so this blocks the calling thread until
            ' the service reports Stopped. A service that is already Stopped, or in any state
            ' other than Running and StopPending, skips the loop.
            While serviceMain.Status = ServiceControllerStatus.Running OrElse serviceMain.Status = ServiceControllerStatus.StopPending
                serviceMain.WaitForStatus(ServiceControllerStatus.Stopped)
            End While
        Catch ex As Exception
        End Try
        Try
            Dim serviceSender As ServiceController
            ' Follows the same stop-and-wait pattern as the main service. Its separate Try keeps a
            ' failure here from skipping the services after it.
            serviceSender = mdlConfig.FindService("AWS Sender Service")
            If serviceSender IsNot Nothing Then
                If serviceSender.Status = ServiceControllerStatus.Running Then
                    serviceSender.Stop()
                    serviceSender.Refresh()
                End If
            End If
            While serviceSender.Status = ServiceControllerStatus.Running OrElse serviceSender.Status = ServiceControllerStatus.StopPending
                serviceSender.WaitForStatus(ServiceControllerStatus.Stopped)
            End While
        Catch ex As Exception
        End Try

        Try
            Dim serviceStandardReport As ServiceController
            ' Stops the standard report service the same way, so it is fully stopped before the
            ' next lookup runs.
            serviceStandardReport = mdlConfig.FindService("AWS_StandardReportService")
            If serviceStandardReport IsNot Nothing Then
                If serviceStandardReport.Status = ServiceControllerStatus.Running Then
                    serviceStandardReport.Stop()
                    serviceStandardReport.Refresh()
                End If
            End If
            While serviceStandardReport.Status = ServiceControllerStatus.Running OrElse serviceStandardReport.Status = ServiceControllerStatus.StopPending
                serviceStandardReport.WaitForStatus(ServiceControllerStatus.Stopped)
            End While
        Catch ex As Exception
        End Try

        Try
            Dim serviceparameterdaily As ServiceController
            ' Stops the daily parameter service the same way. Its stop is only requested after the
            ' three services above have finished stopping or failed.
            serviceparameterdaily = mdlConfig.FindService("GenerateDailyParameter")
            If serviceparameterdaily IsNot Nothing Then
                If serviceparameterdaily.Status = ServiceControllerStatus.Running Then
                    serviceparameterdaily.Stop()
                    serviceparameterdaily.Refresh()
                End If
            End If
            While serviceparameterdaily.Status = ServiceControllerStatus.Running OrElse serviceparameterdaily.Status = ServiceControllerStatus.StopPending
                serviceparameterdaily.WaitForStatus(ServiceControllerStatus.Stopped)
            End While
        Catch ex As Exception
        End Try

        Try
            Dim reportSenderService As ServiceController
            ' Last service in the stop phase. Once this block finishes, every one of the five has
            ' either reached Stopped or thrown into its own Catch.
            reportSenderService = mdlConfig.FindService("AWS Report Sender Service")
            If reportSenderService IsNot Nothing Then
                If reportSenderService.Status = ServiceControllerStatus.Running Then
                    reportSenderService.Stop()
                    reportSenderService.Refresh()
                End If
            End If
            While reportSenderService.Status = ServiceControllerStatus.Running OrElse reportSenderService.Status = ServiceControllerStatus.StopPending
                reportSenderService.WaitForStatus(ServiceControllerStatus.Stopped)
            End While
        Catch ex As Exception
        End Try

        ' This pause sits between the stop phase and the start phase. Each start below runs only
        ' for a service whose status reads Stopped.
        delay(2000)
        ' Begins the start phase, in the same order as the stop phase. Here no Nothing check
        ' precedes the Status read, so a missing service throws straight into the Catch.
        Try
            Dim serviceMain As ServiceController
            serviceMain = mdlConfig.FindService("AWS Main Service")
            ' Only a service whose status reads Stopped is started. One that is still running
            ' because its stop failed is left as it is.
            If serviceMain.Status = ServiceControllerStatus.Stopped Then
                serviceMain.Start()
                ' Start returns without waiting for Running, so each later start is requested
                ' while earlier services may still be starting.
                serviceMain.Refresh()
            End If
        Catch ex As Exception
        End Try


        Try
            Dim serviceSender As ServiceController
            ' Starts the sender service, again only from the Stopped state.
            serviceSender = mdlConfig.FindService("AWS Sender Service")
            If serviceSender.Status = ServiceControllerStatus.Stopped Then
                serviceSender.Start()
                serviceSender.Refresh()
            End If
        Catch ex As Exception
        End Try

        Try
            Dim serviceStandardReport As ServiceController
            ' Starts the standard report service under the same Stopped condition.
            serviceStandardReport = mdlConfig.FindService("AWS_StandardReportService")
            If serviceStandardReport.Status = ServiceControllerStatus.Stopped Then
                serviceStandardReport.Start()
                serviceStandardReport.Refresh()
            End If


        Catch ex As Exception
        End Try


        Try
            Dim serviceparameterdaily As ServiceController
            ' Starts the daily parameter service. An exception here does not prevent the last
            ' start below.
            serviceparameterdaily = mdlConfig.FindService("GenerateDailyParameter")
            If serviceparameterdaily.Status = ServiceControllerStatus.Stopped Then
                serviceparameterdaily.Start()
                serviceparameterdaily.Refresh()
            End If

        Catch ex As Exception
        End Try

        Try
            Dim reportSenderService As ServiceController
            ' Starts the report sender service last, mirroring its place at the end of the stop
            ' phase.
            reportSenderService = mdlConfig.FindService("AWS Report Sender Service")
            If reportSenderService.Status = ServiceControllerStatus.Stopped Then
                reportSenderService.Start()
                reportSenderService.Refresh()
            End If

        Catch ex As Exception
        End Try


    End Sub


    ''' <summary>
    ''' Shows the button for four protocol items and hides it for any other selection. The tests are
    ''' late-bound comparisons of SelectedItem with string literals, and they ignore case under
    ''' Option Compare Text.
    ''' </summary>
    Private Sub cmbProtocolID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProtocolID.SelectedIndexChanged
        If cmbProtocolID.SelectedItem = "6 Degrean Xaria" Then
            btnxaria.Visible = True
        ElseIf cmbProtocolID.SelectedItem = "71 Buoy_DataWell" Or cmbProtocolID.SelectedItem = "73 Buoy_oceanor" Or cmbProtocolID.SelectedItem = "72 Buoy_AAnderAA" Then
            btnxaria.Visible = True
        Else
            btnxaria.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Sets every listed caption from the English resource set. A single Try surrounds all the
    ''' assignments, so an exception on one skips the ones after it, and those controls keep their
    ''' current text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            btnCancel.Text = My.Resources.RsrcfrmSettingServicesEng.btnCancel
            btnDefaults.Text = My.Resources.RsrcfrmSettingServicesEng.btnDefaults
            btnOK.Text = My.Resources.RsrcfrmSettingServicesEng.btnok
            chbxRestartService.Text = My.Resources.RsrcfrmSettingServicesEng.chbxRestartService
            GroupBox2.Text = My.Resources.RsrcfrmSettingServicesEng.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmSettingServicesEng.GroupBox3
            Label1.Text = My.Resources.RsrcfrmSettingServicesEng.Label1
            Label10.Text = My.Resources.RsrcfrmSettingServicesEng.Label10
            Label12.Text = My.Resources.RsrcfrmSettingServicesEng.Label12
            Label13.Text = My.Resources.RsrcfrmSettingServicesEng.Label13
            Label14.Text = My.Resources.RsrcfrmSettingServicesEng.Label14
            Label15.Text = My.Resources.RsrcfrmSettingServicesEng.Label15
            Label16.Text = My.Resources.RsrcfrmSettingServicesEng.Label16
            Label17.Text = My.Resources.RsrcfrmSettingServicesEng.Label17
            Label18.Text = My.Resources.RsrcfrmSettingServicesEng.Label18
            Label19.Text = My.Resources.RsrcfrmSettingServicesEng.Label19
            Label2.Text = My.Resources.RsrcfrmSettingServicesEng.Label2
            Label20.Text = My.Resources.RsrcfrmSettingServicesEng.Label20
            Label21.Text = My.Resources.RsrcfrmSettingServicesEng.Label21
            Label22.Text = My.Resources.RsrcfrmSettingServicesEng.Label22
            Label23.Text = My.Resources.RsrcfrmSettingServicesEng.Label23
            Label24.Text = My.Resources.RsrcfrmSettingServicesEng.Label24
            Label25.Text = My.Resources.RsrcfrmSettingServicesEng.Label25
            Label26.Text = My.Resources.RsrcfrmSettingServicesEng.Label26
            Label27.Text = My.Resources.RsrcfrmSettingServicesEng.Label27
            Label28.Text = My.Resources.RsrcfrmSettingServicesEng.Label28
            Label29.Text = My.Resources.RsrcfrmSettingServicesEng.Label29
            Label3.Text = My.Resources.RsrcfrmSettingServicesEng.Label3
            Label30.Text = My.Resources.RsrcfrmSettingServicesEng.Label30
            Label31.Text = My.Resources.RsrcfrmSettingServicesEng.Label31
            Label33.Text = My.Resources.RsrcfrmSettingServicesEng.Label33
            Label35.Text = My.Resources.RsrcfrmSettingServicesEng.Label35
            Label36.Text = My.Resources.RsrcfrmSettingServicesEng.Label36
            Label37.Text = My.Resources.RsrcfrmSettingServicesEng.Label37
            Label38.Text = My.Resources.RsrcfrmSettingServicesEng.Label38
            Label4.Text = My.Resources.RsrcfrmSettingServicesEng.Label4
            Label40.Text = My.Resources.RsrcfrmSettingServicesEng.Label40
            Label42.Text = My.Resources.RsrcfrmSettingServicesEng.Label42
            Label43.Text = My.Resources.RsrcfrmSettingServicesEng.Label43
            Label44.Text = My.Resources.RsrcfrmSettingServicesEng.Label44
            Label5.Text = My.Resources.RsrcfrmSettingServicesEng.Label5
            Label56.Text = My.Resources.RsrcfrmSettingServicesEng.Label56
            Label57.Text = My.Resources.RsrcfrmSettingServicesEng.Label57
            Label6.Text = My.Resources.RsrcfrmSettingServicesEng.Label6
            Label7.Text = My.Resources.RsrcfrmSettingServicesEng.Label7
            Label8.Text = My.Resources.RsrcfrmSettingServicesEng.Label8
            Label9.Text = My.Resources.RsrcfrmSettingServicesEng.Label9
            TabPage1.Text = My.Resources.RsrcfrmSettingServicesEng.TabPage1
            TabPage2.Text = My.Resources.RsrcfrmSettingServicesEng.TabPage2
            TabPage3.Text = My.Resources.RsrcfrmSettingServicesEng.TabPage3
            TabPage4.Text = My.Resources.RsrcfrmSettingServicesEng.TabPage4
            TabPage5.Text = My.Resources.RsrcfrmSettingServicesEng.TabPage5
            TabPage6.Text = My.Resources.RsrcfrmSettingServicesEng.TabPage6
            ' The resource key text supplies the form's own title bar caption.
            Me.Text = My.Resources.RsrcfrmSettingServicesEng.text
            btnDiag.Text = My.Resources.RsrcfrmSettingServicesEng.btnDiag
            btnxaria.Text = My.Resources.RsrcfrmSettingServicesEng.btnxaria
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors setToEnglish over the same controls in the same order, reading the Farsi resource
    ''' set instead. A control added to one list must also be added to the other, or it keeps the
    ''' previous language's text after a switch.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            btnCancel.Text = My.Resources.RsrcfrmSettingServicesFarsi.btnCancel
            btnDefaults.Text = My.Resources.RsrcfrmSettingServicesFarsi.btnDefaults
            btnOK.Text = My.Resources.RsrcfrmSettingServicesFarsi.btnok
            chbxRestartService.Text = My.Resources.RsrcfrmSettingServicesFarsi.chbxRestartService
            GroupBox2.Text = My.Resources.RsrcfrmSettingServicesFarsi.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmSettingServicesFarsi.GroupBox3
            Label1.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label1
            Label10.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label10
            Label12.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label12
            Label13.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label13
            Label14.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label14
            Label15.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label15
            Label16.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label16
            Label17.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label17
            Label18.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label18
            Label19.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label19
            Label2.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label2
            Label20.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label20
            Label21.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label21
            Label22.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label22
            Label23.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label23
            Label24.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label24
            Label25.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label25
            Label26.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label26
            Label27.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label27
            Label28.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label28
            Label29.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label29
            Label3.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label3
            Label30.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label30
            Label31.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label31
            Label33.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label33
            Label35.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label35
            Label36.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label36
            Label37.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label37
            Label38.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label38
            Label4.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label4
            Label40.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label40
            Label42.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label42
            Label43.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label43
            Label44.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label44
            Label5.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label5
            Label56.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label56
            Label57.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label57
            Label6.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label6
            Label7.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label7
            Label8.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label8
            Label9.Text = My.Resources.RsrcfrmSettingServicesFarsi.Label9
            TabPage1.Text = My.Resources.RsrcfrmSettingServicesFarsi.TabPage1
            TabPage2.Text = My.Resources.RsrcfrmSettingServicesFarsi.TabPage2
            TabPage3.Text = My.Resources.RsrcfrmSettingServicesFarsi.TabPage3
            TabPage4.Text = My.Resources.RsrcfrmSettingServicesFarsi.TabPage4
            TabPage5.Text = My.Resources.RsrcfrmSettingServicesFarsi.TabPage5
            TabPage6.Text = My.Resources.RsrcfrmSettingServicesFarsi.TabPage6
            Me.Text = My.Resources.RsrcfrmSettingServicesFarsi.text
            btnDiag.Text = My.Resources.RsrcfrmSettingServicesFarsi.btnDiag
            btnxaria.Text = My.Resources.RsrcfrmSettingServicesFarsi.btnxaria
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the check-connection form non-modally through its default instance, so this settings
    ''' form stays usable while it is open.
    ''' </summary>
    Private Sub btnDiag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiag.Click
        frmCheckConnection.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Fetches the message for code _0563 in the language read from the registry value named
        ' language, then shows it as an information box.
        MsgBox(GetMsgByCode_Lang("_0563", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Repeats the first test of the protocol handler to choose the form. The Else branch covers
    ''' every other selection, which that handler limits to the three items for which it makes the
    ''' button visible.
    ''' </summary>
    Private Sub btnxaria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxaria.Click
        If cmbProtocolID.SelectedItem = "6 Degrean Xaria" Then
            frmDegreanXaria.Show()
        Else
            frmDatawell.Show()
        End If
    End Sub


End Class
