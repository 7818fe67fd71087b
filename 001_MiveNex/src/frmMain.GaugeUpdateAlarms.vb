' Drives the main form's gauge panel, the icon for the most recent report, the lookup of alarm
' sound files, and menu handlers that open other forms. GaugeUpdate works from
' tblSensors_Main_Gauge, a table held by the form. On its first call it builds one gauge per
' sensor row, and later calls push new values into those gauges. tmrLastReportSent_Tick stops its
' own timer while it queries and draws the latest report, then restarts it. Option Compare Text
' makes string comparisons in this file case-insensitive, including the Select Case matches below.
Option Compare Text
Imports System.Threading
Imports System.ServiceModel
Imports clsGaugePanel
Imports System.Timers
Imports System.Drawing.Drawing2D


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variable"

#End Region

    Public Sub GaugeUpdate()
        Try
            ' With exactly three tabs only one gauge is updated: tblval3 is filled for GaugeName.
            ' The timestamp, however, comes from row 0 of tblSensors_Main_Gauge, not from tblval3.
            If TabControl1.TabCount = 3 Then
                Try
                    DatabaseLayer.GetSensorValue(tblval3, GaugeName)
                    lblupdatezom.Text = tblSensors_Main_Gauge.Rows(0)("LastValueUpdatedDateTime").ToString
                    GaugeBox3.Value = CDbl(tblval3.Rows(0)("SensorValue"))
                    GaugeBox3.Refresh()
                    ' Pauses the calling thread for 300 ms after each refresh. In the loops below
                    ' this adds up per row, so 10 sensor rows cost about 3 seconds of blocking.
                    Thread.Sleep(300)
                    WriteLog("update selected gauge")
                Catch ex As Exception
                    WriteLog("can not update selected gauge" & ex.Message)
                End Try
                WriteLog("GaugeUpdate start ")

            ElseIf gaugepanel.Count > 0 Then
                Try
                    For i As Integer = 0 To tblSensors_Main_Gauge.Rows.Count - 1
                        If (tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "NA" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "na") Then
                            Continue For

                        ElseIf tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Virtual" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Evaporation" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "WindRun" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Manual Input" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Sun Shine" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Visibility" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Dewpoint" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "SnowHeight" Then
                            ' This branch and the Else branch assign the value and refresh in the
                            ' same way.
                            gaugepanel.Gauge(tblSensors_Main_Gauge.Rows(i)("SensorAliasName")).Value = (tblSensors_Main_Gauge.Rows(i)("SensorValue"))
                            gaugepanel.Refresh()
                            Thread.Sleep(300)
                        Else : gaugepanel.Gauge(tblSensors_Main_Gauge.Rows(i)("SensorAliasName")).Value = (tblSensors_Main_Gauge.Rows(i)("SensorValue"))
                            gaugepanel.Refresh()
                            Thread.Sleep(300)
                        End If
                    Next


                Catch ex As Exception : WriteLog("Loaded gauges ERROR*.   ")
                End Try

            Else
                ' First call: the panel is docked to fill SplitContainer9's second pane and filled
                ' with gauges. No values are set here; the next call finds Count > 0 and fills
                ' them.
                SplitContainer9.Panel2.Controls.Add(gaugepanel)
                gaugepanel.Dock = DockStyle.Fill
                Try

                    For i As Integer = 0 To tblSensors_Main_Gauge.Rows.Count - 1
                        If (tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "NA" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "na") Then
                            Continue For
                        ElseIf tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Virtual" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Evaporation" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "WindRun" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Manual Input" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Sun Shine" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Visibility" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Dewpoint" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "SnowHeight" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Amount of Snow" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Amount of Ice" Or _
                        tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Amount of Water" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Friction" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Coverage Thickness" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Surface status" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Visibility" Or _
                        tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "Previling Visibility" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "PresentWeather" Or _
                        tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "SnowHeight" Or _
                        tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "wave Height" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "wave period" Or _
                        tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "GPS latitude" Or tblSensors_Main_Gauge.Rows(i)("SensorTypeName") = "GPS Longitude" Then
                            ' The listed sensor types all share the "general.gdf" definition from
                            ' the Gauge(Last) folder next to the executable.
                            gaugepanel.Add(My.Application.Info.DirectoryPath + "\Gauge(Last)\" + "general" + ".gdf", tblSensors_Main_Gauge.Rows(i)("SensorAliasName"))

                        Else
                            ' Any other type gets its definition file name from GetGaugeType. An
                            ' exception stops adding at that row without logging, so the panel can
                            ' hold only the gauges added before the failure.
                            gaugepanel.Add(My.Application.Info.DirectoryPath + "\Gauge(Last)\" + GetGaugeType(tblSensors_Main_Gauge.Rows(i)("SensorTypeName")), tblSensors_Main_Gauge.Rows(i)("SensorAliasName"))


                        End If
                    Next

                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            WriteLog("GaugeSelectedUpdateValue ERROR")
        End Try



        ' Runs after every branch, including after a logged error, so the tab control is always
        ' left enabled.
        TabControl1.Enabled = True


    End Sub
    Public Sub tmrLastReportSent_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrLastReportSent.Tick
        ' Stopped during the database call and the image load so that a slow tick cannot overlap
        ' the next one.
        tmrLastReportSent.Enabled = False


        Try
            Dim x As Integer
            Dim tblLastReport As New DataTable
            DatabaseLayer.usp_tblReports_Select_TOP_1(tblLastReport)
            ' With no report yet, the text label replaces the picture. The timer must be
            ' re-enabled before the early Return, because the line at the end of the method is
            ' skipped.
            If tblLastReport.Rows.Count = 0 Then


                picPhnomena.Visible = False
                Me.picPhnomena.BorderStyle = BorderStyle.FixedSingle
                Me.lblpic.Visible = True
                tmrLastReportSent.Enabled = True
                Return


            End If

            lblpic.Visible = False

            picPhnomena.Visible = True
            Me.picPhnomena.BorderStyle = BorderStyle.FixedSingle

            ' Mid is 1-based, so this takes characters 16 and 17 of ReportID. If the ID is shorter
            ' than 16 characters, the report number is an empty string.
            Dim _ReportNumber As String = Mid(tblLastReport.Rows(0)("ReportID").ToString, 16, 2)
            Dim _ReportType As String = tblLastReport.Rows(0)("ReportTypeName").ToString

            ' Both message parts are fetched in the language stored in the registry config key,
            ' with the report type and number in between.
            Me.lbllastreport.Text = GetMsgByCode_Lang("_0002", mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")) & " " & _ReportType & " " & GetMsgByCode_Lang("_0003", mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")) & " " & _ReportNumber
            If _ReportType = "SYNOP" Then
                ' The phenomenon code parsed from the SYNOP contents is converted by CInt and
                ' mapped through Ph to an icon number x, and ICONS\x.png is loaded. A non-numeric
                ' code or a missing file raises an exception, and the Catch then shows the label
                ' instead.
                x = Ph(CInt(GetPhenomenafromSynop(tblLastReport.Rows(0)("ReportContents").ToString, stWmocode)))

                picPhnomena.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "ICONS", x & ".png"))

            ElseIf _ReportType = "Metar" Then


                x = Ph(CInt(GetPhenomenafromMetar(tblLastReport.Rows(0)("ReportContents").ToString)))

                picPhnomena.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "ICONS", x & ".png"))
            Else
                ' Report types other than SYNOP and Metar have no icon, so the label is shown.
                lblpic.Visible = True
                picPhnomena.Visible = False


            End If


        Catch ex As Exception
            lblpic.Visible = True
            picPhnomena.Visible = False
            WriteLog(GetMsgByCode_Lang("_0002", mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")) & ex.Message)
        End Try
        ' Reached both normally and after the Catch, so polling resumes after an error.
        tmrLastReportSent.Enabled = True

    End Sub


    Private Sub mnuWindANDIMportantP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWindANDIMportantP.Click
        frmWindANDImportantParameter.Show()
    End Sub

#Region "Alarm"

    ''' <summary>
    ''' Returns a path relative to the msg folder for known sensor names. Matching is
    ''' case-insensitive, so "Air Pressure" matches any casing. An unmatched name returns Nothing.
    ''' </summary>
    Public Function AlarmTelling(ByRef SenName As String) As String
        Try
            Select Case UCase(SenName)
                Case "WIND DIRECTION"
                    Return "msg\jahatbad.wav"
                Case "WIND SPEED"
                    Return "msg\soraatbad.wav"
                Case "RAIN"
                    Return "msg\baran.wav"
                Case "GLOBAL RADIATION"
                    Return "msg\tash.wav"
                Case "Air Pressure"
                    Return "msg\feshar.wav"
                Case "Air Temperature"
                    Return "msg\dama.wav"

            End Select
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' The timer is stopped while the modal dialog is open. It is re-enabled on close whatever its
    ''' earlier state was.
    ''' </summary>
    Private Sub mnuSubLoggerPortSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        tmrUpdateValue.Enabled = False
        frmChannelsSettingptr.ShowDialog()
        tmrUpdateValue.Enabled = True
    End Sub
    ''' <summary>
    ''' Starts the file or program s and blocks the caller until that process exits. A failure to
    ''' start is ignored.
    ''' </summary>
    Sub Play(ByVal s As String)
        Try
            System.Diagnostics.Process.Start(s).WaitForExit()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Unlike AlarmTelling, this returns a full path under the application's msg folder. An unknown
    ''' alarm name returns Nothing.
    ''' </summary>
    Public Function ReturnAlarmMessage(ByRef AlarmName As String) As String
        Try
            Select Case UCase(AlarmName)
                Case "DBDISCONNECTALARM" : Return IO.Path.Combine(My.Application.Info.DirectoryPath, "msg", "istgah.wav")
                Case "SERVERALARM" : Return IO.Path.Combine(My.Application.Info.DirectoryPath, "msg", "percent.wav")

                Case "SENSORQUALITYALARM" : Return IO.Path.Combine(My.Application.Info.DirectoryPath, "msg", "sensor.wav")
                Case "SYNOPALARM" : Return IO.Path.Combine(My.Application.Info.DirectoryPath, "msg", "feshar.wav")
                Case "METARALARM" : Return IO.Path.Combine(My.Application.Info.DirectoryPath, "msg", "mpers.wav")
                Case "RAINALARM" : Return IO.Path.Combine(My.Application.Info.DirectoryPath, "msg", "baran.wav")
                Case "WARNING" : Return IO.Path.Combine(My.Application.Info.DirectoryPath, "msg", "attention.wav")

            End Select
        Catch ex As Exception
        End Try
    End Function
    Private Sub mnuSubVoiceAlarm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubVoiceAlarm.Click
        ' A fresh dialog is created on each click, so it never shows state left from an earlier
        ' opening.
        frmNewNotifyptr = New frmNewNotify
        frmNewNotifyptr.ShowDialog()
    End Sub

    Private Sub mnuSubLoggerConfiguration_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' All four update timers are stopped so no refresh runs against the logger settings while
        ' the dialog is open. All four are restarted afterwards.
        tmrUpdateValue.Enabled = False

        tmrUpdateLable.Enabled = False

        tmrUpdateItem.Enabled = False

        tmrGridUpdate.Enabled = False


        frmChannelsSettingptr = New frmChannelsSetting()
        frmChannelsSettingptr.ShowDialog()

        tmrUpdateValue.Enabled = True

        tmrUpdateLable.Enabled = True

        tmrUpdateItem.Enabled = True

        tmrGridUpdate.Enabled = True

    End Sub

#End Region
#Region "Report"
#Region "Report by Sensors"


    Private Sub tsmnuReportBySensor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuReportBySensor.Click
        ' Each click creates a new non-modal form and overwrites the stored reference, so earlier
        ' windows stay open but are no longer referenced by this field.
        frmReportBySensorNameptr = New frmReportBySensorName
        frmReportBySensorNameptr.Show()
    End Sub

#End Region
#Region "Pressure Temperatureptr"

    Private Sub mnuSubPressureTemperature_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubPressureTemperature.Click
        ' Same pattern: a new non-modal report form replaces the reference held in
        ' frmPressuretemperatureReportptr.
        frmPressuretemperatureReportptr = New frmPressuretemperatureReport
        frmPressuretemperatureReportptr.Show()

    End Sub

#End Region
#End Region

    Private Sub mnuSubUsers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubUsers.Click
        ' Shown modally, so the main form waits until the users dialog is closed.
        frmGroupsUsers.ShowDialog()
    End Sub
End Class
