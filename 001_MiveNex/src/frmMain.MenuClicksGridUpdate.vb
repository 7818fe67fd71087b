' Handles the main form's menu, toolbar, tab, timer and grid events: menu and toolbar entries open
' login, report and configuration windows, a gauge click builds a detail tab, and timers reload
' sensor data from the database layer for station stWmocode. tmrGridUpdate_Tick fills
' tblSensors_Main_Grid and GridUpdate redraws DGRD from it, while gpSensors_ItemClick reads the
' same table's first row for its staleness colouring. tabGauge, SplitContainerup and GaugeBox3 are
' created by a gauge click, removed from the tab control by the tab click handlers, and disposed
' only on the next gauge click. Data counts as stale when it is older than ConnectionTimeOver
' minutes read from the registry, which GridUpdate defaults to 6.
Option Compare Text

#Region "Imports"

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Threading

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "IsInList"
    'Check whether the sensor is in the list of the station's sensors
    Public Function IsInList(ByVal senname As String) As Boolean
        Try
            Dim aliasTrim As String
            Dim i As Integer

            ' Reloads the station's sensors on every call, overwriting the shared
            ' tblSensors_Main_Ref, so the answer follows the current database contents rather than
            ' an earlier load.
            tblSensors_Main_Ref.Rows.Clear()
            mduMain.DatabaseLayer.GetSensors_Of_Staion(tblSensors_Main_Ref, stWmocode)

            For i = 0 To (tblSensors_Main_Ref.Rows.Count - 1)
                aliasTrim = tblSensors_Main_Ref.Rows(i).Item("sensorAliasName").ToString
                ' Only leading spaces are stripped from the stored alias, and Option Compare Text
                ' makes the comparison case-insensitive, so a stored " Temp" matches "temp".
                aliasTrim = LTrim(aliasTrim)
                If aliasTrim = senname Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            WriteLog("IsInList error " & ex.Message)
        End Try
        ' Reached only after an exception has been logged; Nothing converts to False for a
        ' Boolean, so a failed lookup reads as "not in list".
        Return Nothing
    End Function
#End Region

#Region "DGRD_DataError"
    ''' <summary>
    ''' Replaces a value the grid rejected: a bad alias resets both the alias to "NA" and the unit
    ''' to "-", a bad unit resets only the unit, and errors in any other column are only logged.
    ''' </summary>
    Private Sub DGRD_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        Try
            WriteLog("DGRD_DataError entered" & Date.Now)
            If DGRD.Columns(e.ColumnIndex).Name = "AliasName" Then
                DGRD.Rows(e.RowIndex).Cells("AliasName").Value = "NA"
                DGRD.Rows(e.RowIndex).Cells("SenUnit").Value = "-"
            ElseIf DGRD.Columns(e.ColumnIndex).Name = "SenUnit" Then
                DGRD.Rows(e.RowIndex).Cells("SenUnit").Value = "-"
            End If
        Catch ex As Exception
            WriteLog("DGRD_DataError catch error" & ex.Message & Date.Now)
        End Try
    End Sub
#End Region

#Region "Menu Strips 1) Login 2)Logout 2)Exit"

    Private Sub mnuSubLogIn_Out_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubLogIn_Out.Click
        frmLogIn.ShowDialog()
    End Sub
#End Region

#Region "Zoom and AutoZoom"
    Private Sub chbZoom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbZoom.CheckedChanged
        ' Checked means a fixed gauge size, so AutoZoom is switched off; Refresh redraws the panel
        ' at once in either case.
        If chbZoom.Checked = True Then
            gaugepanel.AutoZoom = False
        Else
            gaugepanel.AutoZoom = True
        End If
        gaugepanel.Refresh()
    End Sub
#End Region

#Region "Get Month"
    'Get Month
    Function GetMonth(ByVal dates As String) As String
        Dim monthToday As String

        ' Comparisons are case-insensitive under Option Compare Text, so " june " trims to "june"
        ' and returns "06"; any other text, such as the abbreviation "Jun", falls through to
        ' Nothing.
        monthToday = Trim(dates)
        If monthToday = "January" Then
            Return "01"
        ElseIf monthToday = "February" Then
            Return "02"
        ElseIf monthToday = "March" Then
            Return "03"
        ElseIf monthToday = "April" Then
            Return "04"
        ElseIf monthToday = "May" Then
            Return "05"
        ElseIf monthToday = "June" Then
            Return "06"
        ElseIf monthToday = "July" Then
            Return "07"
        ElseIf monthToday = "August" Then
            Return "08"
        ElseIf monthToday = "September" Then
            Return "09"
        ElseIf monthToday = "October" Then
            Return "10"
        ElseIf monthToday = "November" Then
            Return "11"
        ElseIf monthToday = "December" Then
            Return "12"
        End If
        Return Nothing
    End Function
#End Region

#Region "Linear Gauge Click"
    Private Sub gpSensors_ItemClick(ByVal gauge As clsGaugePanel.GaugeBox, ByVal caption As String, ByVal index As Integer, ByVal e As System.EventArgs) Handles gaugepanel.ItemClick
        ' Stops the gauge refresh while the detail tab is rebuilt; it is switched back on at the
        ' end even when building fails.
        tmrUpdateValue.Enabled = False

        ' A gauge tab that one of the tab click handlers removed still holds its controls, so they
        ' are disposed here. lblupdatezom is detached first so that disposing its old parent does
        ' not dispose the shared label, which is reused below.
        If tabGauge IsNot Nothing AndAlso Not TabControl1.TabPages.Contains(tabGauge) Then
            If lblupdatezom.Parent IsNot Nothing Then lblupdatezom.Parent.Controls.Remove(lblupdatezom)
            If GaugeBox3 IsNot Nothing Then GaugeBox3.Dispose()
            If SplitContainerup IsNot Nothing Then SplitContainerup.Dispose()
            tabGauge.Dispose()
        End If

        tabGauge = New TabPage
        SplitContainerup = New SplitContainer
        GaugeBox3 = New clsGaugePanel.GaugeBox
        Try
            tabGauge.Controls.Clear()
        Catch ex As Exception
        End Try
        Try
            indexs = index
            Dim e1 = e
            GaugeName = caption
            tabGauge.Name = "tabGauge"
            ' The tab caption and the score label text are looked up by message code in the
            ' language stored under the Config registry key.
            tabGauge.Text = GetMsgByCode_Lang("_0166", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            TabControl1.TabPages.Add(tabGauge)
            tabGauge.Show()
            TabControl1.SelectedTab = tabGauge
            SplitContainerup.Orientation = Orientation.Horizontal
            SplitContainerup.Dock = DockStyle.Fill
            SplitContainerup.FixedPanel = FixedPanel.Panel1
            SplitContainerup.IsSplitterFixed = True
            Dim lblscore As New Label
            TabControl1.TabPages("tabGauge").Controls.Add(SplitContainerup)
            ' Set after the container is docked into the tab, so the distance applies to its
            ' filled size; with FixedPanel.Panel1 the 26-pixel top strip for the two labels keeps
            ' its height when the tab is resized.
            SplitContainerup.SplitterDistance = 26
            SplitContainerup.Panel1.Controls.Add(lblupdatezom)
            SplitContainerup.Panel1.Controls.Add(lblscore)
            Dim pt9 As Point = New Point(153, 6)
            lblscore.Location = pt9
            Dim sz9 As New Size
            sz9.Height = 13
            sz9.Width = 115
            lblscore.Size = sz9
            lblscore.RightToLeft = Windows.Forms.RightToLeft.Yes
            lblscore.Text = GetMsgByCode_Lang("_0167", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            Dim pt3 As Point = New Point(21, 6)
            lblupdatezom.Location = pt3
            lblupdatezom.AutoSize = True
            lblupdatezom.RightToLeft = Windows.Forms.RightToLeft.No
            lblupdatezom.TextAlign = ContentAlignment.MiddleLeft
            lblupdatezom.Text = lblLastUpdated.Text
            SplitContainerup.Panel2.Controls.Add(GaugeBox3)
            ' Uses the first grid row's update time against the registry timeout in minutes: with
            ' a timeout of 6 and a current time of 10:00, a last update at 09:50 is earlier than
            ' 09:54, so the grid and label turn red and the blink timer starts at one-second
            ' intervals.
            If CDate(tblSensors_Main_Grid.Rows(0).Item("LastValueUpdatedDateTime")) < DateTime.Now.AddMinutes(-CDbl(GetRegKey("Software\Lordabex\AWS\Config", "ConnectionTimeOver").ToString)) Then
                tmrBlink.Interval = 1000
                DGRD.ForeColor = Color.Red
                lblLastUpdated.ForeColor = Color.Red
                tmrBlink.Enabled = True
            Else
                DGRD.ForeColor = Color.Black
                tmrBlink.Enabled = False
                lblLastUpdated.ForeColor = Color.Black
                lblLastUpdated.Enabled = True
            End If
            GaugeBox3.ImageLayout = PictureBoxSizeMode.Zoom
            GaugeBox3.BackgroundImageLayout = Windows.Forms.ImageLayout.Zoom
            GaugeBox3.Dock = DockStyle.Fill

            Try
                ' Gauges named "NA" get no gauge file, the names listed next all share
                ' general.gdf, and any other name uses the file GetGaugeType returns; all files
                ' come from the Gauge(Last) folder beside the executable. The value is copied from
                ' the main panel's gauge with the same caption, and any failure is swallowed,
                ' leaving the tab without a gauge.
                If GaugeName = "NA" Or GaugeName = "na" Then
                ElseIf GaugeName = "Virtual" Or GaugeName = "Evaporation" Or GaugeName = "WindRun" Or GaugeName = "Manual Input" Or GaugeName = "Sun Shine" Or GaugeName = "Visibility" Or GaugeName = "Dewpoint" Or GaugeName = "SnowHeight" Or GaugeName = "Amount of Snow" Or GaugeName = "Amount of Ice" Or GaugeName = "Amount of Water" Or GaugeName = "Friction" Or GaugeName = "Coverage Thickness" Or GaugeName = "Surface status" Or GaugeName = "Visibility" Or GaugeName = "Previling Visibility" Or GaugeName = "PresentWeather" Or GaugeName = "SnowHeight" Then
                    Dim imgFileName As String
                    'MODIFICATION : THIS GAUGE IS DIFFERENT FROM OTHERS PARAMETERS
                    imgFileName = My.Application.Info.DirectoryPath & "\Gauge(Last)\general.gdf"
                    GaugeBox3.GaugeFile = imgFileName.ToString
                    GaugeBox3.Value = gaugepanel.Gauge(GaugeName).Value.ToString

                Else
                    Dim imgFileName As String

                    imgFileName = My.Application.Info.DirectoryPath & "\Gauge(Last)\" & GetGaugeType(GaugeName)
                    GaugeBox3.GaugeFile = imgFileName.ToString
                    GaugeBox3.Value = gaugepanel.Gauge(GaugeName).Value.ToString

                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            WriteLog("gpSensors_ItemClick Error" & ex.Message)
        End Try

        ' Outside every Try, so the refresh timer resumes whether or not the tab was built.
        tmrUpdateValue.Enabled = True
    End Sub
#End Region

#Region "tabShow"
    Private Sub tabShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabShow.Click
        Try
            ' The tab is removed rather than disposed; the next gauge click sees it missing from
            ' TabControl1 and disposes its controls then.
            GaugeName = ""
            GaugeValue = 0
            TabControl1.TabPages.Remove(tabGauge)
        Catch ex As Exception
            WriteLog("tabShow_Click error" & ex.Message)
        End Try
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click
        Try
            GaugeName = ""
            GaugeValue = 0
            ' If no page named "tabGauge" is present, the lookup gives Nothing, the exception
            ' skips the Remove, and the empty Catch hides it.
            TabControl1.TabPages("tabGauge").Controls.Clear()
            TabControl1.TabPages.Remove(tabGauge)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Try
            GaugeName = ""
            GaugeValue = 0
            TabControl1.TabPages.Remove(tabGauge)
            ' Besides closing the gauge tab, this also restarts the gauge refresh timer, which
            ' gpSensors_ItemClick pauses while it builds the tab.
            tmrUpdateValue.Enabled = True
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Reports"
    Private Sub tsReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsReports.Click
        ' Each click opens a new report window; earlier ones stay open, and only the latest is
        ' held in frmDateTimeptr.
        frmDateTimeptr = New frmDateTime()
        frmDateTimeptr.Show()
    End Sub
#End Region

#Region "tsAboutSystem"
    Private Sub tsAboutSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSystem.Show()
    End Sub
#End Region

#Region "tsReports_Click"
    Private Sub ToolStripButton8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        frmReportMonthlyptr = New frmReportMonthly()
        frmReportMonthlyptr.Show()
    End Sub
#End Region

#Region "Login"
    Private Sub tsLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLogin.Click
        frmLogIn.Show()
    End Sub
#End Region

#Region "tsLoggerConfiguration Click"
    Private Sub tsLoggerConfiguration_Click(sender As System.Object, e As System.EventArgs) Handles tsLoggerConfiguration.Click
        ' All four timers are paused because ShowDialog blocks until the settings dialog closes,
        ' so no refresh runs against settings being edited; they all resume when it closes.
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
#End Region

#Region "Yearly"
    Private Sub ToolSYearly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSYearly.Click
        frmYearlyReportptr = New frmYearlyReport()
        frmYearlyReportptr.Show()
    End Sub
#End Region

#Region "mnuSubLogin_Click"
    Private Sub mnuSubLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubLogin.Click
        frmLogIn.Show()
    End Sub
#End Region

#Region "mnuSubExit_Click"
    Private Sub mnuSubExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubExit.Click
        Me.Close()
    End Sub
#End Region

#Region "mnuSubreportByDateTime"
    Private Sub mnuSubreportByDateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubReportByDateTime.Click
        frmDateTimeptr = New frmDateTime()
        frmDateTimeptr.Show()
    End Sub
#End Region

#Region "mnuSubReportByMonth"
    Private Sub mnuSubReportByMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubReportByMonth.Click
        frmReportMonthlyptr = New frmReportMonthly()
        frmReportMonthlyptr.Show()
    End Sub
#End Region

#Region "mnuSubReportByYear"
    Private Sub mnuSubReportByYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubReportByYear.Click
        frmYearlyReportptr = New frmYearlyReport()
        frmYearlyReportptr.Show()
    End Sub
#End Region

#Region "mnuSubAboutSystem"
    Private Sub mnuSubAboutSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubAboutSystem.Click
        frmSystem.Show()
    End Sub
#End Region

#Region "mnuSubReportBySensorandDate"
    Private Sub mnuSubReportBySensorandDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmReportSesorsptr = New frmReportSesors()
        frmReportSesorsptr.Show()
    End Sub
#End Region

#Region "GaugeUpdate"
    'Gauge Update 
    Sub tmrUpdateValue_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateValue.Elapsed

        ' Elapsed is the event of System.Timers.Timer; disabling the timer keeps a new tick from
        ' starting while this one is still loading.
        tmrUpdateValue.Enabled = False
        Try
            mduMain.DatabaseLayer.GetKnownSensorsOfStation_WithMinMax(tblSensors_Main_Gauge, stWmocode, Now.Month)
        Catch ex As Exception : MsgBox("2: " & ex.Message)
        End Try

        ' Join blocks until GaugeUpdate returns, so tblSensors_Main_Gauge, loaded just above, is
        ' not refilled mid-update and the timer restarts only after the update ends.
        Dim thrGaugeUpdate As New Threading.Thread(AddressOf GaugeUpdate)
        thrGaugeUpdate.Start()
        thrGaugeUpdate.Join()

        tmrUpdateValue.Enabled = True
    End Sub

    Private Sub tmrGridUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrGridUpdate.Tick
        tmrGridUpdate.Enabled = False

        ' The checkbox selects the query: checked loads with GetKnownSensorsOfStation_WithMinMax,
        ' unchecked with the WithoutMajazi variant, both for the current month. A failed load is
        ' reported and GridUpdate still redraws whatever the table holds.
        If chbxMajazi.Checked = True Then
            Try
                mduMain.DatabaseLayer.GetKnownSensorsOfStation_WithMinMax(tblSensors_Main_Grid, stWmocode, Now.Month)
            Catch ex As Exception : MsgBox("tmrGridUpdate: " & ex.Message)
            End Try
        Else
            Try
                mduMain.DatabaseLayer.GetKnownSensorsOfStation_WithoutMajazi(tblSensors_Main_Grid, stWmocode, Now.Month)
            Catch ex As Exception : MsgBox("tmrGridUpdate: " & ex.Message)
            End Try
        End If

        GridUpdate()

        tmrGridUpdate.Enabled = True

    End Sub

    Public Sub GridUpdate()

        Try
            ' Writes a default of 6 minutes when the key is empty or cannot be read, so the
            ' staleness checks here and in gpSensors_ItemClick always convert a numeric timeout.
            If GetRegKey("Software\Lordabex\AWS\Config", "ConnectionTimeOver") = "" Then SetRegKey("Software\Lordabex\AWS\Config", "ConnectionTimeOver", "6")
        Catch ex As Exception : SetRegKey("Software\Lordabex\AWS\Config", "ConnectionTimeOver", "6")
        End Try

        Try
            Try
                ' Only the first row's time drives the label, the colours and UpdateLable; with an
                ' empty table, Rows(0) throws, the empty Catch skips them all, and they keep their
                ' previous state.
                lblLastUpdated.Text = (Format(tblSensors_Main_Grid.Rows(0).Item("LastValueUpdatedDateTime"), "yyyy/MM/dd HH:mm:ss"))
                If CDate(tblSensors_Main_Grid.Rows(0).Item("LastValueUpdatedDateTime")) < DateTime.Now.AddMinutes(-CDbl(GetRegKey("Software\Lordabex\AWS\Config", "ConnectionTimeOver").ToString)) Then
                    tmrBlink.Interval = 1000
                    lblLastUpdated.ForeColor = Color.Red
                    tmrBlink.Enabled = True
                    DGRD.ForeColor = Color.Red
                Else
                    tmrBlink.Enabled = False
                    lblLastUpdated.ForeColor = Color.Black
                    lblLastUpdated.Enabled = True
                    DGRD.ForeColor = Color.Black
                End If

                UpdateLable = tblSensors_Main_Grid.Rows(0).Item("LastValueUpdatedDateTime").ToString
            Catch
            End Try

            Try
                ' The grid is rebuilt from scratch on every tick instead of updating rows in
                ' place.
                DGRD.Rows.Clear()
            Catch ex As Exception : MsgBox("Clear" & ex.Message)
            End Try

            Dim rowidx As Integer = 0
            Try
                Dim i As Integer
                ' rowidx advances in step with i, so table row i fills grid row i; a failure
                ' part-way is logged with "5:" and leaves the rows already added.
                For i = 0 To tblSensors_Main_Grid.Rows.Count - 1
                    'Add a row
                    DGRD.Rows.Add()
                    'set value
                    DGRD.Rows(rowidx).Cells("LoggerModuleName").Value = tblSensors_Main_Grid.Rows(i).Item("LoggerModuleName").ToString
                    DGRD.Rows(rowidx).Cells("ChannelName").Value = tblSensors_Main_Grid.Rows(i).Item("ChannelName").ToString
                    DGRD.Rows(rowidx).Cells("SensorAliasName").Value = tblSensors_Main_Grid.Rows(i).Item("SensorAliasName").ToString
                    DGRD.Rows(rowidx).Cells("MonthlySensorMin").Value = tblSensors_Main_Grid.Rows(i).Item("MonthlySensorMin").ToString
                    DGRD.Rows(rowidx).Cells("MonthlySensorMax").Value = tblSensors_Main_Grid.Rows(i).Item("MonthlySensorMax").ToString
                    DGRD.Rows(rowidx).Cells("SensorValue").Value = tblSensors_Main_Grid.Rows(i).Item("SensorValue").ToString
                    DGRD.Rows(rowidx).Cells("LastValueUpdatedDateTime").Value = Format(tblSensors_Main_Grid.Rows(i).Item("LastValueUpdatedDateTime"), "yyyy/MM/dd HH:mm:ss")
                    DGRD.Rows(rowidx).Cells("MeasurementUnit").Value = tblSensors_Main_Grid.Rows(i).Item("MeasurementUnit").ToString

                    rowidx = rowidx + 1
                Next

            Catch ex As Exception
                WriteLog("5: " & ex.Message)
            End Try

        Catch ex As ThreadInterruptedException
            MsgBox("523: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
