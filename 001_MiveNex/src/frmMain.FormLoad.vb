' Prepares the main form at startup by seeding registry defaults, fixing the culture and date
' formats, and choosing the Persian layout or ending the program for English or French settings.
' It then fills the sensor grid headers and the station details from the database, and starts the
' gauge thread and the periodic timers. Station values read here go into the form's st* fields,
' and later steps and handlers depend on them. Almost every step sits in its own Try, so a failed
' step is logged or ignored and loading continues. The "stepN" log lines mark how far loading got.
' Option Compare Text makes every string "=" below case-insensitive, so a registry value of
' "english" matches "English".
Option Compare Text
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Threading
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Math
Imports System.Globalization
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports GaugePanel
Imports Chart
Imports System.Net.Sockets
Imports System.IO.StreamReader
Imports System.Data.OleDb
Imports System.ServiceProcess
Imports System.ServiceModel
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Seeds the country message pairs only when CountryMessageSM1 is empty, so an install that
        ' has SM1 but lacks other keys is not topped up. If a write throws partway, the keys
        ' written before it stay and the error is logged.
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

        Try
            ' Builds an en-US culture with a "/" separator and year-first patterns, then sets it
            ' on both the application and the current thread. Date-to-text conversions on this
            ' thread then come out as "yyyy/MM/dd" and "HH:mm:ss". Generate_BUFR_Code_Tables
            ' shares this Try, so a failure in the culture setup also skips it, and any exception
            ' is swallowed.
            Dim c As New System.Globalization.CultureInfo("en-US")
            Dim dtf As New DateTimeFormatInfo
            dtf.DateSeparator = "/"
            dtf.LongDatePattern = "yyyy/MMMM/dd"
            dtf.ShortDatePattern = "yyyy/MM/dd"
            dtf.LongTimePattern = "HH:mm:ss"
            dtf.ShortTimePattern = "HH:mm"
            c.DateTimeFormat = dtf
            System.Windows.Forms.Application.CurrentCulture = c
            System.Threading.Thread.CurrentThread.CurrentCulture = c
            Generate_BUFR_Code_Tables()
        Catch ex As Exception

        End Try
        Dim CurPath As String
        CurPath = My.Application.Info.DirectoryPath
        Try
            ' An "English" setting shows message _0562 in English and ends the process with End.
            ' "French" shows the same message in English and also ends. Any other value, including
            ' the Persian name, uses the Persian logos and menus and then calls setToFarsi.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                MsgBox(GetMsgByCode_Lang("_0562", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                End
                Try
                    Me.PictureBox7.Visible = False
                    Me.PictureBox4.Image = Image.FromFile(IO.Path.Combine(CurPath, "Pics", "logo-ZQ.png"))
                    Me.mnuForcast.Visible = False
                    Me.ToolStripSeparator42.Visible = False
                    Me.ToolStripSeparator32.Visible = False
                    Me.ToolStripSeparator9.Visible = False
                    Me.mnuSubShamsiSensor.Visible = False
                    Me.ToolStripSeparator12.Visible = False
                    Me.mnuRunWay.Visible = False
                    Me.ToolStripSeparator9.Visible = False
                    Me.mnuSubBouy.Visible = False
                    Me.ToolStripSeparator41.Visible = False
                    Me.mnuSubLocalRutine.Visible = False
                    Me.ToolStripSeparator12.Visible = False
                    Me.ToolStripSeparator31.Visible = False
                    Me.ToolStripSeparator8.Visible = False
                    Me.mnuSubVoiceAlarm.Visible = False
                    Me.ToolStripSeparator58.Visible = True
                    Me.tsmnuCommunicationMessageHeader.Visible = True
                    Me.ToolStripSeparator38.Visible = False
                Catch ex As Exception

                End Try

                setToEnglish()
            ElseIf GetRegKey("Software\Lordabex\AWS\Config", "language") = "French" Then
                MsgBox(GetMsgByCode_Lang("_0562", "English"), MsgBoxStyle.Information)
                End
            Else
                Try
                    Me.PictureBox7.Visible = True
                    Me.PictureBox4.Image = Image.FromFile(IO.Path.Combine(CurPath, "Pics", "Arm-Sazman.png"))
                    Me.PictureBox7.Image = Image.FromFile(IO.Path.Combine(CurPath, "Pics", "logo.png"))
                    Me.mnuSubVoiceAlarm.Visible = True
                    Me.ToolStripSeparator58.Visible = False
                    Me.mnuSubShamsiSensor.Visible = True
                    Me.ToolStripSeparator38.Visible = True
                    Me.tsmnuCommunicationMessageHeader.Visible = False
                Catch ex As Exception
                End Try
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        WriteLog("step1")
        Try
            ' Writes the Harart, Panjak, IW and Sn defaults only when Harart is still empty. Once
            ' Harart has a value, none of the four is written again here.
            If GetRegKey("Software\Lordabex\AWS\Config", "Harart") = "" Then
                SetRegKey("Software\Lordabex\AWS\Config", "Harart", "2")
                SetRegKey("Software\Lordabex\AWS\Config", "Panjak", "/")
                SetRegKey("Software\Lordabex\AWS\Config", "IW", "1")
                SetRegKey("Software\Lordabex\AWS\Config", "Sn", "")
            End If
        Catch ex As Exception
            MsgBox("SaveSetting: " & ex.Message)
        End Try
        WriteLog("step2")
        Try
            ' SomeReports is compared with the text "True". When it matches, the monthly Shamsi
            ' report, the chart menu and the chart button are shown. Otherwise the Persian setting
            ' shows only the monthly Shamsi item, and its chart items keep their designer
            ' visibility. Any other language hides all three.
            If My.Settings.SomeReports = "True" Then

                Me.mnuSubMonthlyShamsi.Visible = True
                Me.mnuSubChart.Visible = True
                Me.tsbtnChart.Visible = True
            Else
                If (GetRegKey("Software\Lordabex\AWS\Config", "language") = "فارسی") Then
                    Me.mnuSubMonthlyShamsi.Visible = True
                Else
                    Me.mnuSubMonthlyShamsi.Visible = False
                    Me.mnuSubChart.Visible = False
                    Me.tsbtnChart.Visible = False
                End If

            End If

            ' With no ICS connection string stored, the settings dialog opens modally and message
            ' _0004 follows it. Loading then goes on whether or not a string was saved in the
            ' dialog.
            If CStr(GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")) = "" Then
                frmSettingServices.ShowDialog()
                MsgBox(GetMsgByCode_Lang("_0004", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            WriteLog("ICSDBConnectionString err" & ex.Message)
        End Try
        WriteLog("step3")

        Try
            ' The service settings menu is switched off at startup regardless of language or
            ' connection state.
            Me.tsmnuServiceSettings.Enabled = False
        Catch ex As Exception
        End Try

        Control.CheckForIllegalCrossThreadCalls = False

        Me.tsLoggerConfiguration.Enabled = False

        WriteLog("step4")
        Try
            ' Sets the headers of the first eight grid columns. Only min and max come from the
            ' message table under the Persian setting. If the grid has fewer than eight columns,
            ' indexing throws, a "columns" message box appears, and the remaining headers and
            ' widths are skipped.
            If (GetRegKey("Software\Lordabex\AWS\Config", "language") = "فارسی") Then
                Me.DGRD.Columns(0).HeaderText = "نام کانال"
                Me.DGRD.Columns(1).HeaderText = "نام مستعار حسگر"
                Me.DGRD.Columns(2).HeaderText = "مقدار حسگر"
                Me.DGRD.Columns(3).HeaderText = GetMsgByCode_Lang("_0126", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                Me.DGRD.Columns(4).HeaderText = GetMsgByCode_Lang("_0127", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                Me.DGRD.Columns(5).HeaderText = "واحد"
                Me.DGRD.Columns(6).HeaderText = "آخرین زمان بروزرسانی مقدار حسگر"
                Me.DGRD.Columns(7).HeaderText = "نام لاگر"
            Else
                Me.DGRD.Columns(0).HeaderText = "channel Name"
                Me.DGRD.Columns(1).HeaderText = "Sensor Alias Name"
                Me.DGRD.Columns(2).HeaderText = "Value"
                Me.DGRD.Columns(3).HeaderText = "min"
                Me.DGRD.Columns(4).HeaderText = "max"
                Me.DGRD.Columns(5).HeaderText = "unit"
                Me.DGRD.Columns(6).HeaderText = "Last Update datetime"
                Me.DGRD.Columns(7).HeaderText = "Logger Name"
            End If
            Me.DGRD.Columns(0).Width = 125
            Me.DGRD.Columns(1).Width = 170
            Me.DGRD.Columns(2).Width = 110
            Me.DGRD.Columns(3).Width = 60
            Me.DGRD.Columns(4).Width = 60
            Me.DGRD.Columns(5).Width = 50
            Me.DGRD.Columns(6).Width = 200
            Me.DGRD.Columns(7).Width = 100
        Catch ex As Exception
            MsgBox("columns " & ex.Message)
        End Try
        WriteLog("step5")
        Try
            ''----- set Update timer 
            Me.tmrUpdateValue.Interval = 10000
            ' Shows when the form was opened. The explicit pattern keeps the layout independent of
            ' the culture set above.
            Me.lblOpenForm.Text = Format(Date.Now, "yyyy/MM/dd HH:mm:ss").ToString
            Try
                ' A failed connection only shows message _0005. The queries below still run and
                ' fail inside their own Try blocks.
                DatabaseLayer.Connection_Open()
            Catch ex As Exception
                MsgBox(GetMsgByCode_Lang("_0005", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            End Try

            Try
                ' Loads the station that matches the registry WMOCode and copies its fields into
                ' the form's st* fields. Later queries and the dial-up check use these fields.
                ' With no matching row, Rows(0) throws, the fields keep their previous values, and
                ' the error is logged.
                DatabaseLayer.GetStationInfo_Load(tblStation, GetRegKey("Software\Lordabex\AWS\Config", "WMOCode"))
                stName = tblStation.Rows(0).Item("StationName")
                stWmocode = tblStation.Rows(0).Item("WMOCode")
                stIKoCode = tblStation.Rows(0).Item("IKAOCode")
                stLongtude = tblStation.Rows(0).Item("GPSLongitude")
                stLattittude = tblStation.Rows(0).Item("GPSLatitude")
                stHeight = tblStation.Rows(0).Item("GPSHeight")
                stType = tblStation.Rows(0).Item("StationTypeName")
                stTypeOfCommunicationName = tblStation.Rows(0).Item("TypeOfCommunicationName")
            Catch ex As Exception
                WriteLog("Load error : " & ex.Message)
            End Try
            ' This reads Rows(0) outside the inner Try only when a station row was loaded;
            ' otherwise an empty value is logged. The timers below still start.
            WriteLog("stWmocode=" & stWmocode & " tblStation.Rows(0).Item(WMOCode)=" & If(tblStation.Rows.Count > 0, tblStation.Rows(0).Item("WMOCode").ToString, "") & "GetRegKey(regAdd, ServerIP)=" & GetRegKey("Software\Lordabex\AWS\Config", "ServerIP"))
            Try
                ' Dial and disconnect are enabled only when the station's communication type is
                ' DialUp, compared without regard to case.
                If stTypeOfCommunicationName = "DialUp" Then
                    Me.tsDial.Enabled = True
                    Me.tsDisconnenct.Enabled = True
                Else
                    Me.tsDial.Enabled = False
                    Me.tsDisconnenct.Enabled = False
                End If
            Catch ex As Exception
            End Try
            WriteLog("step7")
            Try

                ' The province lookup fills tblSensors_Main_Ref, but
                ' tblStations_SelectRowByWMOCode below refills that same table. The picture path
                ' step then reads the station row from it, not the province row.
                DatabaseLayer.usp_Get_Province_By_WMOCode(tblSensors_Main_Ref, stWmocode)
                stProvince = tblSensors_Main_Ref.Rows(0).Item("ProvinceName").ToString
            Catch ex As Exception
                WriteLog("ProvinceName" & ex.Message)
            End Try
            ' right to left for UC_Details 
            Try
                ' Both branches clear UC_Details2 first, so reloading does not duplicate entries,
                ' and then add the same six details. The English branch is left-to-right, puts the
                ' caption in Value and the station data in Title, and splits at 0.49. The Persian
                ' branch is right-to-left, swaps the two, and splits at 0.46.
                If (GetRegKey("Software\Lordabex\AWS\Config", "language") = "English") Then

                    Try
                        Me.UC_Details2.RightToLeft = Windows.Forms.RightToLeft.No
                    Catch ex As Exception

                    End Try
                    Try
                        Me.UC_Details2.Clear()
                    Catch ex As Exception
                    End Try
                    Try
                        ' Every station label here comes from row 0. If the station is missing,
                        ' the exception skips all six details and the labels keep their earlier
                        ' text.
                        DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Ref, stWmocode)
                        lblStationName.Text = tblSensors_Main_Ref.Rows(0).Item("StationName")
                        lblHeight.Text = tblSensors_Main_Ref.Rows(0).Item("GPSHeight")
                        lblIKACode.Text = tblSensors_Main_Ref.Rows(0).Item("IKAOCode")
                        lblLong.Text = tblSensors_Main_Ref.Rows(0).Item("GPSLongitude")
                        lblLatitud.Text = tblSensors_Main_Ref.Rows(0).Item("GPSLatitude")
                        lblWMCode.Text = tblSensors_Main_Ref.Rows(0).Item("WMOCode")
                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Value = "WMO Code", .Title = lblWMCode.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.49, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Value = "ICAO Indicator", .Title = lblIKACode.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.49, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})

                        Try
                            ' The station type lookup has its own Try, so a station without a type
                            ' loses only that one detail. The latitude, longitude and altitude
                            ' details are still added after it.
                            DatabaseLayer.GetStationType(tblSensors_Main_Ref2, stWmocode)

                            lblType.Text = tblSensors_Main_Ref2.Rows(0).Item("StationTypeName").ToString
                            Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Value = "Station Type", .Title = lblType.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.49, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})

                        Catch ex As Exception
                            WriteLog("station type is not declare" & ex.Message)
                        End Try

                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Value = "Latitude", .Title = lblLatitud.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.49, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Value = "Longitude", .Title = lblLong.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.49, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Value = "Altitude", .Title = lblHeight.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.49, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                    Catch ex As Exception
                        WriteLog("ProvinceName" & ex.Message)
                    End Try
                    Try
                        ' The height written back to the registry is whatever lblHeight shows. If
                        ' the station query above failed, that is the label's earlier text.
                        lblIP.Text = "Server IP :" & GetRegKey("Software\Lordabex\AWS\Config", "ServerIP").ToString
                        lblPort.Text = "Port : " & GetRegKey("Software\Lordabex\AWS\Config", "ServerPort").ToString
                        SetRegKey("Software\Lordabex\AWS\Config", "height", lblHeight.Text)
                    Catch ex As Exception
                    End Try
                Else ' Farsi
                    Try
                        Me.UC_Details2.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Catch ex As Exception
                    End Try
                    Try
                        Me.UC_Details2.Clear()
                    Catch ex As Exception
                    End Try
                    Try
                        DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Ref, stWmocode)
                        lblStationName.Text = tblSensors_Main_Ref.Rows(0).Item("StationName")
                        lblHeight.Text = tblSensors_Main_Ref.Rows(0).Item("GPSHeight")
                        lblIKACode.Text = tblSensors_Main_Ref.Rows(0).Item("IKAOCode")
                        lblLong.Text = tblSensors_Main_Ref.Rows(0).Item("GPSLongitude")
                        lblLatitud.Text = tblSensors_Main_Ref.Rows(0).Item("GPSLatitude")
                        lblWMCode.Text = tblSensors_Main_Ref.Rows(0).Item("WMOCode")

                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Title = "کد ایستگاه", .Value = lblWMCode.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Title = "شناسه ایستگاه", .Value = lblIKACode.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        Try
                            DatabaseLayer.GetStationType(tblSensors_Main_Ref2, stWmocode)

                            lblType.Text = tblSensors_Main_Ref2.Rows(0).Item("StationTypeName").ToString
                            Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Title = "نوع ایستگاه", .Value = lblType.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})

                        Catch ex As Exception
                            WriteLog("station type is not declare" & ex.Message)
                        End Try
                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Title = "عرض", .Value = lblLatitud.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Title = "طول", .Value = lblLong.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        Me.UC_Details2.AddDetail(New UC_Details.CLS_Detail With {.Title = "ارتفاع", .Value = lblHeight.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})

                    Catch ex As Exception
                        WriteLog("ProvinceName" & ex.Message)
                    End Try
                    ' These lines have no inner Try in the Persian branch. A failure here falls to
                    ' the enclosing Try and skips nothing after this block.
                    lblIP.Text = "Server IP :" & GetRegKey("Software\Lordabex\AWS\Config", "ServerIP").ToString
                    lblPort.Text = "Port : " & GetRegKey("Software\Lordabex\AWS\Config", "ServerPort").ToString
                    SetRegKey("Software\Lordabex\AWS\Config", "height", lblHeight.Text)

                End If ' end farsi

            Catch ex As Exception
            End Try
            WriteLog("step8")
            Try
                Dim str As String
                ' Takes the station's picture path from the PicAdd column. A missing row, a
                ' missing column or an unreadable file falls back to Pics\Weatherstation.jpg. If
                ' that file also fails, the exception escapes to the outer Try, and the gauge
                ' thread and update timer below are never started.
                str = tblSensors_Main_Ref.Rows(0).Item("PicAdd")
                PictureBox1.Image = Image.FromFile(str)
            Catch ex As Exception

                CurPath = My.Application.Info.DirectoryPath
                PictureBox1.Image = Image.FromFile(IO.Path.Combine(CurPath, "Pics", "Weatherstation.jpg"))
            End Try
            Try

                WriteLog("Read Station  Information.   ")
                ' The tab control is disabled before the gauge data loads. Nothing in this method
                ' enables it again.
                Me.TabControl1.Enabled = False
                Try
                    ' Loads the station's known sensors with the min/max limits for the current
                    ' calendar month (1 to 12), for use by GaugeUpdate. A failure shows a "2:"
                    ' message box, and the gauge thread still starts with whatever the table
                    ' holds.
                    DatabaseLayer.GetKnownSensorsOfStation_WithMinMax(tblSensors_Main_Gauge, stWmocode, Now.Month)

                Catch ex As Exception
                    MsgBox("2: " & ex.Message)
                End Try
                ' GaugeUpdate runs on its own new thread, so the load does not wait for it. It is
                ' not a thread-pool or background thread.
                Dim t As New System.Threading.Thread(AddressOf GaugeUpdate)
                t.Start()

                ' The value update timer is enabled only after delay(3000). Its first 10000 ms
                ' tick therefore comes after that pause, once GaugeUpdate has had time to start.
                delay(3000)
                Me.tmrUpdateValue.Enabled = True
            Catch ex As Exception
            End Try
            WriteLog("step9")
        Catch ex As Exception
        End Try
        WriteLog("step10")
        ' The timers below sit outside every Try, so they start even when the station or database
        ' steps failed. The label timer fires every 10 minutes, the alarm timer every minute, and
        ' the last-report timer every 50 seconds.
        Me.tmrUpdateLabel.Interval = 600000
        Me.tmrUpdateLabel.Enabled = True
        tmrAlarmSynMet.Interval = 60000
        tmrAlarmSynMet.Enabled = True
        WriteLog("step11")
        Me.tmrLastReportSent.Interval = 50000
        Me.tmrLastReportSent.Enabled = True
        ' The tick handler is called directly once, so the last-report state shows at load instead
        ' of 50 seconds later.
        tmrLastReportSent_Tick(sender, e)
        WriteLog("step12")

        Try
            ' EXEName holds program paths separated by "|". For example, "a.exe||b.exe" gives
            ' three entries, and the empty middle one is skipped. Each remaining path goes to
            ' Process.Start. A failure is logged with that path, and the loop moves on to the next
            ' entry.
            Dim EXENameArray As String() = (Split(GetRegKey("Software\Lordabex\AWS\Config", "EXEName"), "|"))
            For i As Integer = 0 To EXENameArray.Count - 1
                If EXENameArray(i) = "" Then
                Else
                    Try
                        Process.Start(EXENameArray(i))
                    Catch ex As Exception
                        WriteLog("EXENameArray(i) err " & EXENameArray(i) & ex.Message)
                    End Try

                End If
            Next
        Catch ex As Exception
        End Try
        WriteLog("step13")
    End Sub


End Class
