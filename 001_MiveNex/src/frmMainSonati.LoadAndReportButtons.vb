' Startup and toolbar/menu handling for the main station form. On load it reads configuration from
' the registry and writes first-run defaults. It applies the language-specific look, opens the
' database and fills the station details panel from station, type, province and last-update
' queries. It then stops two Windows services if they are running and starts helper executables
' listed in the registry. Registry lookups, DatabaseLayer calls and the shared st* station fields
' tie these steps together: the station row loaded early supplies the WMO code used by every later
' query. The remaining handlers open report, login and info forms. Option Compare Text makes every
' "=" string test here case-insensitive, so a registry value of "english" matches "English".
Option Compare Text
Imports GaugePanel
Imports System.Data.OleDb
Imports System.ServiceProcess
Imports System.Drawing.Drawing2D
Partial Public Class frmMainSonati

    Inherits System.Windows.Forms.Form

    Private Sub frmMainSonati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Filled near the end of load from the "|"-separated EXEName registry value.
        Dim EXENameArray() As String

        Try
            ' Turns off the grid refresh timer on frmMain while this form loads; any exception is
            ' swallowed so loading always continues.
            frmMain.tmrGridUpdate.Enabled = False
        Catch ex As Exception

        End Try


        ' An empty connection string means the database was never configured, so the settings
        ' dialog is shown modally before the notice message; loading then goes on regardless of
        ' what the user did in the dialog.
        If CStr(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")) = "" Then
            frmSettingServices.ShowDialog()
            MsgBox(GetMsgByCode_Lang("_0004", GetRegKey("Software\Lordabex\AWS\Config", "language")))
        End If

        ' Runs before any database or language step.
        Generate_BUFR_Code_Tables() 'for E-ICS

        ' The CountryMessage pairs are seeded only when SM1 is empty, so a user's later edits are
        ' never overwritten. A failure partway leaves the keys written so far in place and is only
        ' logged.
        If GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1") = "" Then
            Try

                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1", "IR")
                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2", "40")

                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1", "IR")
                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2", "41")

                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSN1", "IR")
                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSN2", "20")

                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1", "IR")
                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2", "42")

                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS1", "IR")
                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS2", "01")


                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP1", "IR")
                SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP2", "45")





            Catch ex As Exception
                WriteLog("SETREG CountryMessageIDS ERROR" & ex.Message)
            End Try
        End If


        ' Base folder for the Pics images used by the language branches below.
        Dim strPath As String = My.Application.Info.DirectoryPath

        Try
            ' The English and French branches each show message _0562 and then terminate the whole
            ' process with End. Only the remaining branch lets the form finish loading.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                MsgBox(GetMsgByCode_Lang("_0562", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                End
                PictureBox7.Visible = False

                PictureBox6.Image = Image.FromFile(IO.Path.Combine(strPath, "Pics", "logo-ZQ.png"))

                mnuForcast.Visible = False
                ToolStripSeparator9.Visible = False


                mnuSubShamsiSensor.Visible = False
                ToolStripSeparator12.Visible = False

                mnuRunWay.Visible = False
                ToolStripSeparator9.Visible = False

                mnuSubBouy.Visible = False
                ToolStripSeparator41.Visible = False

                mnuSunLocalRutine.Visible = False
                ToolStripSeparator8.Visible = True

                mnuSubVoiceAlarm.Visible = False
                ToolStripSeparator58.Visible = True
                tsmnuCommunicationMessageHeader.Visible = True
                ToolStripSeparator38.Visible = False

                setToEnglish()

            ElseIf GetRegKey("Software\Lordabex\AWS\Config", "language") = "French" Then
                MsgBox(GetMsgByCode_Lang("_0562", "English"))
                End


            Else

                ' Default branch: shows the Farsi logos and menus, then calls setToFarsi. An image
                ' that fails to load skips the rest of the inner Try, including the menu changes,
                ' but setToFarsi still runs.
                PictureBox6.Image = Image.FromFile(IO.Path.Combine(strPath, "Pics", "Arm-Sazman.png"))

                Try
                    PictureBox7.Visible = True
                    PictureBox7.Image = Image.FromFile(IO.Path.Combine(strPath, "Pics", "logo.png"))


                    mnuRunWay.Enabled = False
                    mnuForcast.Enabled = False



                    mnuSubShamsiSensor.Visible = True
                    mnuSubVoiceAlarm.Visible = True
                    ToolStripSeparator58.Visible = False
                    tsmnuCommunicationMessageHeader.Visible = False
                    ToolStripSeparator38.Visible = True

                Catch ex As Exception
                End Try

                setToFarsi()


            End If
        Catch ex As Exception

        End Try

        Try
            ' Seeds four keys on first run only, keyed off Harart being empty; later runs leave
            ' user values alone. A failure is shown to the user rather than logged.
            If GetRegKey("Software\Lordabex\AWS\Config", "Harart") = "" Then
                SetRegKey("Software\Lordabex\AWS\Config", "Harart", "1")
                SetRegKey("Software\Lordabex\AWS\Config", "Panjak", "/")
                SetRegKey("Software\Lordabex\AWS\Config", "IW", "1")
                SetRegKey("Software\Lordabex\AWS\Config", "Sn", "")
            End If
        Catch ex As Exception
            MsgBox("SaveSetting: " & ex.Message)
        End Try

        Try
            ' Records when the form was opened, for example "2024/03/05 14:07:09" style text.
            lblOpenForm.Text = Format(Date.Now, "yyyy/MM/dd HH:mm:ss").ToString

            Try
                ' A failed open only shows message _0005. Each query below has its own Try, so
                ' each one fails on its own and the form still opens.
                DatabaseLayer.Connection_Open()
            Catch ex As Exception
                MsgBox(GetMsgByCode_Lang("_0005", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            End Try


            Try

                ' Loads the station row for the registry WMOCode into the shared st* fields that
                ' later steps rely on; stWmocode in particular keys every query that follows. If
                ' no row comes back, Rows(0) throws and the fields keep whatever values they
                ' already held.
                DatabaseLayer.GetStationInfo_Load(tblStation, GetRegKey("Software\Lordabex\AWS\Config", "WMOCode"))
                stName = tblStation.Rows(0)("StationName")
                stWmocode = tblStation.Rows(0)("WMOCode")
                stIKoCode = tblStation.Rows(0)("IKAOCode")
                stLongtude = tblStation.Rows(0)("GPSLongitude")
                stLattittude = tblStation.Rows(0)("GPSLatitude")
                stHeight = tblStation.Rows(0)("GPSHeight")
                stTypeOfCommunicationName = tblStation.Rows(0)("TypeOfCommunicationName")

            Catch ex As Exception
            End Try

            Try
                ' The dial toolbar button is usable only for stations whose communication type is
                ' DialUp. If that test throws, the button keeps its designer state.
                If stTypeOfCommunicationName = "DialUp" Then
                    tsDial.Enabled = True
                Else
                    tsDial.Enabled = False
                End If

            Catch ex As Exception

            End Try

            Try
                ' tblSensors_Main_Ref is reused as a scratch table by several successive queries,
                ' so each read must follow the query that filled it. The PicAdd read near the end
                ' of load depends on the station-row query run just before it.
                DatabaseLayer.GetStationType(tblSensors_Main_Ref, stWmocode)
                lblType.Text = tblSensors_Main_Ref.Rows(0)("StationTypeName").ToString


            Catch ex As Exception
                WriteLog("station type is not declare" & ex.Message)

            End Try

            Try
                ' stProvince is set only when a province row exists; a missing row is logged and
                ' the field is left unchanged.
                DatabaseLayer.usp_Get_Province_By_WMOCode(tblSensors_Main_Ref, stWmocode)
                stProvince = tblSensors_Main_Ref.Rows(0)("ProvinceName").ToString

            Catch ex As Exception
                WriteLog("ProvinceName" & ex.Message)
            End Try

            Try

                DatabaseLayer.GetLastUpdate_Sonati(tblss, stWmocode)
                ' Shows the newest data time for the station in the same format as the open time.
                ' With no rows the label keeps its previous text.
                lblLastUpdated.Text = Format(tblss.Rows(0)("LastDateTime"), "yyyy/MM/dd HH:mm:ss").ToString
            Catch ex As Exception

            End Try

            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Try
                    ' Clears existing entries before the seven station details are added, so the
                    ' panel holds only this load's values.
                    UC_Details2.Clear()
                Catch ex As Exception
                End Try

                Try
                    ' The station row is fetched again here, this time into the shared scratch
                    ' table, and copied into the labels. The labels then serve as the value source
                    ' for the detail panel.
                    DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Ref, stWmocode)
                    lblHeight.Text = tblSensors_Main_Ref.Rows(0)("GPSHeight")
                    lblIKACode.Text = tblSensors_Main_Ref.Rows(0)("IKAOCode")
                    lblLong.Text = tblSensors_Main_Ref.Rows(0)("GPSLongitude")
                    lblLatitud.Text = tblSensors_Main_Ref.Rows(0)("GPSLatitude")
                    lblStationName.Text = tblSensors_Main_Ref.Rows(0)("StationName")
                    lblWMCode.Text = tblSensors_Main_Ref.Rows(0)("WMOCode")
                    lblIP.Text = GetRegKey("Software\Lordabex\AWS\Config", "ServerIP").ToString()
                    lblPort.Text = GetRegKey("Software\Lordabex\AWS\Config", "ServerPort").ToString()

                    ' Builds seven rows (WMO code, ICAO, longitude, latitude, altitude, server IP,
                    ' port) with the same font, 0.46 split and border style. The two branches
                    ' differ only in the title language.
                    With UC_Details2
                        Dim NewDetail As New UC_Details.CLS_Detail
                        NewDetail.Title = "WMO Code"
                        NewDetail.Value = lblWMCode.Text
                        NewDetail.Font = New Font("tahoma", 9)
                        NewDetail.SplitLine = 0.46
                        NewDetail.TitleForeColor = Brushes.Black
                        NewDetail.BorderRoundness = 1
                        .AddDetail(NewDetail)

                        Dim NewDetail2 As New UC_Details.CLS_Detail
                        NewDetail2.Title = "ICAO Indicator"
                        NewDetail2.Value = lblIKACode.Text
                        NewDetail2.Font = New Font("tahoma", 9)
                        NewDetail2.SplitLine = 0.46
                        NewDetail2.TitleForeColor = Brushes.Black
                        NewDetail2.BorderRoundness = 1
                        .AddDetail(NewDetail2)

                        Dim NewDetail3 As New UC_Details.CLS_Detail
                        NewDetail3.Title = "Longitude"
                        NewDetail3.Value = lblLong.Text
                        NewDetail3.Font = New Font("tahoma", 9)
                        NewDetail3.SplitLine = 0.46
                        NewDetail3.TitleForeColor = Brushes.Black
                        NewDetail3.BorderRoundness = 1
                        .AddDetail(NewDetail3)

                        Dim NewDetail4 As New UC_Details.CLS_Detail
                        NewDetail4.Title = "Latitude"
                        NewDetail4.Value = lblLatitud.Text
                        NewDetail4.Font = New Font("tahoma", 9)
                        NewDetail4.SplitLine = 0.46
                        NewDetail4.TitleForeColor = Brushes.Black
                        NewDetail4.BorderRoundness = 1
                        .AddDetail(NewDetail4)

                        Dim NewDetail5 As New UC_Details.CLS_Detail
                        NewDetail5.Title = "Altitude"
                        NewDetail5.Value = lblHeight.Text
                        NewDetail5.Font = New Font("tahoma", 9)
                        NewDetail5.SplitLine = 0.46
                        NewDetail5.TitleForeColor = Brushes.Black
                        NewDetail5.BorderRoundness = 1
                        .AddDetail(NewDetail5)


                        Dim NewDetail6 As New UC_Details.CLS_Detail
                        NewDetail6.Title = "server IP"
                        NewDetail6.Value = lblIP.Text
                        NewDetail6.Font = New Font("tahoma", 9)
                        NewDetail6.SplitLine = 0.46
                        NewDetail6.TitleForeColor = Brushes.Black
                        NewDetail6.BorderRoundness = 1
                        .AddDetail(NewDetail6)


                        Dim NewDetail7 As New UC_Details.CLS_Detail
                        NewDetail7.Title = " Port"
                        NewDetail7.Value = lblPort.Text
                        NewDetail7.Font = New Font("tahoma", 9)
                        NewDetail7.SplitLine = 0.46
                        NewDetail7.TitleForeColor = Brushes.Black
                        NewDetail7.BorderRoundness = 1
                        .AddDetail(NewDetail7)

                    End With


                Catch ex As Exception
                End Try


            Else
                Try
                    UC_Details2.Clear()
                Catch ex As Exception
                End Try
                Try
                    ' Same steps as the English branch, with Farsi titles on the detail rows.
                    DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Ref, stWmocode)
                    lblHeight.Text = tblSensors_Main_Ref.Rows(0)("GPSHeight")
                    lblIKACode.Text = tblSensors_Main_Ref.Rows(0)("IKAOCode")
                    lblLong.Text = tblSensors_Main_Ref.Rows(0)("GPSLongitude")
                    lblLatitud.Text = tblSensors_Main_Ref.Rows(0)("GPSLatitude")
                    lblStationName.Text = tblSensors_Main_Ref.Rows(0)("StationName")
                    lblWMCode.Text = tblSensors_Main_Ref.Rows(0)("WMOCode")
                    lblIP.Text = GetRegKey("Software\Lordabex\AWS\Config", "ServerIP").ToString()
                    lblPort.Text = GetRegKey("Software\Lordabex\AWS\Config", "ServerPort").ToString()

                    With UC_Details2
                        Dim NewDetail As New UC_Details.CLS_Detail
                        NewDetail.Title = "کد ایستگاه"
                        NewDetail.Value = lblWMCode.Text
                        NewDetail.Font = New Font("tahoma", 9)
                        NewDetail.SplitLine = 0.46
                        NewDetail.TitleForeColor = Brushes.Black
                        NewDetail.BorderRoundness = 1
                        .AddDetail(NewDetail)

                        Dim NewDetail2 As New UC_Details.CLS_Detail
                        NewDetail2.Title = "شناسه ایستگاه"
                        NewDetail2.Value = lblIKACode.Text
                        NewDetail2.Font = New Font("tahoma", 9)
                        NewDetail2.SplitLine = 0.46
                        NewDetail2.TitleForeColor = Brushes.Black
                        NewDetail2.BorderRoundness = 1
                        .AddDetail(NewDetail2)

                        Dim NewDetail3 As New UC_Details.CLS_Detail
                        NewDetail3.Title = "طول"
                        NewDetail3.Value = lblLong.Text
                        NewDetail3.Font = New Font("tahoma", 9)
                        NewDetail3.SplitLine = 0.46
                        NewDetail3.TitleForeColor = Brushes.Black
                        NewDetail3.BorderRoundness = 1
                        .AddDetail(NewDetail3)

                        Dim NewDetail4 As New UC_Details.CLS_Detail
                        NewDetail4.Title = "عرض"
                        NewDetail4.Value = lblLatitud.Text
                        NewDetail4.Font = New Font("tahoma", 9)
                        NewDetail4.SplitLine = 0.46
                        NewDetail4.TitleForeColor = Brushes.Black
                        NewDetail4.BorderRoundness = 1
                        .AddDetail(NewDetail4)

                        Dim NewDetail5 As New UC_Details.CLS_Detail
                        NewDetail5.Title = "ارتفاع"
                        NewDetail5.Value = lblHeight.Text
                        NewDetail5.Font = New Font("tahoma", 9)
                        NewDetail5.SplitLine = 0.46
                        NewDetail5.TitleForeColor = Brushes.Black
                        NewDetail5.BorderRoundness = 1
                        .AddDetail(NewDetail5)

                        Dim NewDetail6 As New UC_Details.CLS_Detail
                        NewDetail6.Title = "IP  سرور"
                        NewDetail6.Value = lblIP.Text
                        NewDetail6.Font = New Font("tahoma", 9)
                        NewDetail6.SplitLine = 0.46
                        NewDetail6.TitleForeColor = Brushes.Black
                        NewDetail6.BorderRoundness = 1
                        .AddDetail(NewDetail6)


                        Dim NewDetail7 As New UC_Details.CLS_Detail
                        NewDetail7.Title = "شماره درگاه"
                        NewDetail7.Value = lblPort.Text
                        NewDetail7.Font = New Font("tahoma", 9)
                        NewDetail7.SplitLine = 0.46
                        NewDetail7.TitleForeColor = Brushes.Black
                        NewDetail7.BorderRoundness = 1
                        .AddDetail(NewDetail7)

                    End With


                Catch ex As Exception
                End Try
            End If

            Try
                ' The IP and port labels get their prefixed text only after the detail panel has
                ' copied their raw values. Moving this above the panel build would put the
                ' prefixes into the panel too. The height saved to the registry is whatever
                ' lblHeight holds, so it is the previous text if the station query failed.
                lblIP.Text = "Server IP :" & GetRegKey("Software\Lordabex\AWS\Config", "ServerIP").ToString()
                lblPort.Text = "Port : " & GetRegKey("Software\Lordabex\AWS\Config", "ServerPort").ToString()

                SetRegKey("Software\Lordabex\AWS\Config", "height", lblHeight.Text)


            Catch ex As Exception

            End Try
            Dim picadd As String

            Try
                ' PicAdd is taken as a file path. Any failure, such as a missing column, null
                ' value or unreadable file, shows PictureBox1 instead of the station picture.
                picadd = tblSensors_Main_Ref.Rows(0)("PicAdd")
                PictureBox5.Image = Image.FromFile(picadd)
            Catch ex As Exception
                PictureBox1.Visible = True
            End Try

        Catch
        End Try

        Try
            ' Stops GenerateDailyParameter if it is found and running; Refresh updates the
            ' controller's cached status after the stop request. Errors are ignored.
            Dim sc As ServiceController
            sc = FindService("GenerateDailyParameter")

            If Not sc Is Nothing Then
                If sc.Status = ServiceProcess.ServiceControllerStatus.Running Then
                    sc.Stop()
                    sc.Refresh()
                End If
            End If

        Catch ex As Exception

        End Try


        Try
            Dim sc As ServiceController
            ' Same stop-if-running step for WatchDogService, done independently so one failure
            ' does not block the other.
            sc = FindService("WatchDogService")

            If Not sc Is Nothing Then
                If sc.Status = ServiceProcess.ServiceControllerStatus.Running Then
                    sc.Stop()
                    sc.Refresh()
                End If
            End If

        Catch ex As Exception

        End Try


        ' 60000 ms, so the alarm timer ticks once a minute.
        tmrAlarmSynMet.Interval = 60000
        tmrAlarmSynMet.Enabled = True

        Try

            ' Ensures a daily row exists for today. The existence check uses the registry WMOCode
            ' and a yyyy/MM/dd date string, while the insert uses stWmocode and today's date, so
            ' both must refer to the same station for the check to work.
            If DatabaseLayer.IsDateExist(Format(Date.Now, "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) = False Then
                DatabaseLayer.InserttblDailyFirstTime(stWmocode, Now.Date)
            End If
        Catch ex As Exception

        End Try


        Try

            ' Example: "a.exe||b.exe" splits into "a.exe", "" and "b.exe". The empty entry is
            ' skipped and each of the others is started, and a failed start is logged without
            ' stopping the rest. An empty registry value yields one empty entry and starts
            ' nothing.
            EXENameArray = Split(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "EXEName"), "|")

            For i = 0 To EXENameArray.Count - 1
                If EXENameArray(i) = "" Then
                    Continue For
                End If
                Try
                    System.Diagnostics.Process.Start(EXENameArray(i))
                Catch ex As Exception

                    WriteLog("EXENameArray(i) err " & EXENameArray(i) & ex.Message)

                End Try


            Next
        Catch ex As Exception

        End Try
        Try

            ' CBool("True") is simply True. With SomeReports on, the monthly, chart and
            ' chart-button items are all shown. With it off, a Farsi language setting shows only
            ' the monthly item and leaves the chart items as they are, and any other language
            ' hides all three.
            If My.Settings.SomeReports = CBool("True") Then

                mnuSubMonthlyShamsi.Visible = True
                mnuSubChart.Visible = True
                tsbtnChart.Visible = True
            Else
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "فارسی" Then
                    mnuSubMonthlyShamsi.Visible = True
                Else
                    mnuSubMonthlyShamsi.Visible = False
                    mnuSubChart.Visible = False
                    tsbtnChart.Visible = False
                End If
            End If
        Catch ex As Exception

        End Try

        ' 50000 ms interval. The tick handler is called directly so the last-report display is
        ' filled at once instead of after the first interval.
        tmrLastReportSent.Interval = 50000
        tmrLastReportSent.Enabled = True
        tmrLastReportSent_Tick(sender, e)
    End Sub

    Private Sub tsReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsReports.Click
        ' Each click creates a new form and stores it in the shared frmDateTimeptr field,
        ' replacing any reference held from an earlier click.
        frmDateTimeptr = New frmDateTime
        frmDateTimeptr.Show()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' New monthly report form on every click, kept in frmReportMonthlyptr.
        frmReportMonthlyptr = New frmReportMonthly
        frmReportMonthlyptr.Show()
    End Sub

    Private Sub tsLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLogin.Click
        ' Shows the default frmLogIn instance, the same one mnuSubLogin opens, so repeated clicks
        ' reuse one login form.
        frmLogIn.Show()
    End Sub

    Private Sub ToolSYearly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSYearly.Click
        ' New yearly report form on every click, kept in frmYearlyReportptr.
        frmYearlyReportptr = New frmYearlyReport
        frmYearlyReportptr.Show()
    End Sub


    Private Sub mnuSubLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubLogin.Click
        frmLogIn.Show()
    End Sub
    Private Sub mnuSubExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubExit.Click
        ' Closes the main form through the normal Close path, so its closing events run.
        Me.Close()
    End Sub
    Private Sub mnuSubAboutSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubAboutSystem.Click
        ' Shows the default frmSystem instance rather than creating a new one.
        frmSystem.Show()
    End Sub

    Private Sub mnuSubReportBySensorandDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Creates a fresh sensor report form on each call and keeps it in frmReportSesorsptr.
        frmReportSesorsptr = New frmReportSesors
        frmReportSesorsptr.Show()
    End Sub

End Class
