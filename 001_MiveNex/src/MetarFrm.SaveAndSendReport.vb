' Saves the report text in txtResult as a METAR, a SPECI or a half-hourly METAR, after the user
' confirms; radioMetar and radioSpeci choose which. Each branch looks up the station row and
' builds a report key wmono from a date, an hour and a two-digit correction suffix. It puts
' stWmocode and a type code in front of that key to get the form-level id (idmet, idSpeci or
' idMetarHalf). It then calls tblReports_Insert and acts on the result: it may update an existing
' report, show a message and, when chbxSending is ticked, start the matching send timer with its
' counter reset. An optional BUFR routine follows each branch, then thunderstorm, hail and
' visibility values are written to three sensor-related tables and Insert_Sensor_For_Sonati runs.
' Button7 stays disabled while this happens and is enabled again after a delay.
Option Compare Text
Imports System.Data.OleDb
Imports System.Media
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Net.Sockets
Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' All the work sits in the Else of the confirmation test, so answering No returns with the
    ''' report text, the database and the button left as they were.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim MesgBoxResult As Long
        MesgBoxResult = 0
        MesgBoxResult = MsgBox(GetMsgByCode_Lang("_0575", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))), vbQuestion + vbYesNo)
        ' With vbYesNo the dialog can only return Yes or No, so every answer other than No runs
        ' the save.
        If MesgBoxResult = vbNo Then
        Else
            WriteLog("step generate metar 1")
            ' An empty report skips the ZCZC renumbering, but each branch below still runs and
            ' then throws on the header split, which ends that branch in its Catch.
            If txtResult.Text <> "" Then

                Dim tempValuesSt() As String = Split(txtResult.Text, vbCrLf)
                Dim Num_ZCZC = MDL_Main.GetZCZCNumber()
                ' Only when the first line contains ZCZC is that whole line replaced by "ZCZC "
                ' plus the number from GetZCZCNumber. Replace changes every occurrence of that
                ' line's text in the report, not only the first.
                If tempValuesSt(0).Contains("ZCZC") Then
                    Dim newST As String = "ZCZC " + Num_ZCZC
                    txtResult.Text = txtResult.Text.Replace(tempValuesSt(0), newST)
                End If

            End If
            ' The button stays disabled until the end of the handler, which blocks a second click
            ' while the report is being stored and sent.
            mdlConfig.MetarFrmptr.Button7.Enabled = False
            Dim username1 As String
            Dim CorS As String
            ' An empty Username registry value becomes a single space, so the insert and update
            ' calls below never receive an empty user name.
            If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
                username1 = " "
            Else
                username1 = mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "Username")
            End If
            ' radioMetar takes the METAR branch; otherwise radioSpeci takes the SPECI branch, and
            ' with neither checked the report is saved as METARHALFHOUR.
            If radioMetar.Checked Then

                Try
                    ' Correction suffix: combo index 1, 2 or 3 gives "02", "03" or "04". Index 0,
                    ' no selection (-1) or any error gives "01".
                    If comboCOR.SelectedIndex = 1 Then
                        CorS = "02"
                    ElseIf comboCOR.SelectedIndex = 2 Then
                        CorS = "03"
                    ElseIf comboCOR.SelectedIndex = 3 Then
                        CorS = "04"
                    Else
                        CorS = "01"
                    End If
                Catch ex As Exception
                    WriteLog("comboCOR.SelectedIndex err " & ex.Message)
                    CorS = "01"
                End Try

                WriteLog("step generate metar 2")

                Dim wmono As String
                Dim StationID As Long
                Try
                    ' Fills tblSensors_Main_Refff with the station for stWmocode. If no row comes
                    ' back, Rows(0) throws and the Catch below shows its message, so nothing is
                    ' inserted. The StationID text is converted implicitly to Long, so a
                    ' non-numeric value also ends in that Catch.
                    DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                    StationID = tblSensors_Main_Refff.Rows(0)("StationID").ToString


                    ' The report needs at least two lines, and its second line needs at least
                    ' three space-separated words; otherwise the array indexing throws and control
                    ' passes to the Catch.
                    Dim tempValuesSt() As String = Split(txtResult.Text, vbCrLf)
                    Dim Headerd() As String = Split(tempValuesSt(1), " ")
                    Dim time As String = (Mid$(Headerd(2), 3, 2))
                    WriteLog("step generate metar 18")
                    ' From 23:31 local time the date part comes from tomorrow, so a report made at
                    ' 23:45 carries the next day's date while the hour still comes from comboUTC.
                    ' Both COR cases build the same key: yyyyMMdd, then the comboUTC item, then
                    ' CorS, for example yyyyMMdd + "12" + "01".
                    If Now.Hour = 23 And Now.Minute > 30 Then
                        If chkCOR.Checked Then
                            Dim CurTime As Date
                            CurTime = Now.AddDays(1)
                            wmono = Format$(CurTime, "yyyyMMdd") & comboUTC.SelectedItem & CorS

                            ' idmet is stWmocode, then the METAR type code "02", then wmono. SPECI
                            ' and half-hourly ids have the same shape with "04" and "03".
                            ' ISReportAuto and tblReports_Update take this combined id, while
                            ' tblReports_Insert takes its parts separately.
                            idmet = CStr(stWmocode) + "02" + wmono
                        Else
                            Dim CurTime As Date
                            CurTime = Now.AddDays(1)
                            wmono = Format(CurTime, "yyyyMMdd" & comboUTC.SelectedItem & CorS)

                            idmet = CStr(stWmocode) + "02" + wmono
                        End If
                    Else
                        If chkCOR.Checked Then
                            wmono = Format(Now, "yyyyMMdd" & comboUTC.SelectedItem & CorS)

                            idmet = CStr(stWmocode) + "02" + wmono
                        Else
                            wmono = Format(Now, "yyyyMMdd" & comboUTC.SelectedItem & CorS)
                            idmet = CStr(stWmocode) + "02" + wmono
                        End If
                    End If

                    WriteLog("step generate metar 3")

                    ' chbxSending sets the sending flag passed to the insert (True here) and
                    ' decides whether a send timer starts. The unsent path below saves with False
                    ' and starts no timer.
                    If chbxSending.Checked Then
                        WriteLog("step generate metar 4")

                        Dim MetarInsertResult As String
                        MetarInsertResult = DatabaseLayer.tblReports_Insert(stWmocode, wmono, "METAR", StationID, txtResult.Text, Now(), True, False, username1, False, "NO Error")
                        ' Result 2 only shows a message, and only when the text is blank. Result 3
                        ' updates the row at idmet only if ISReportAuto accepts that id; otherwise
                        ' a message is shown and nothing is written. Any other result shows a
                        ' message and starts sending.
                        If MetarInsertResult = 2.0 Then
                            If Trim(txtResult.Text) = "" Then
                                MsgBox(GetMsgByCode_Lang("_0018", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                            End If
                            WriteLog("step generate metar 5")
                        ElseIf MetarInsertResult = 3.0 Then

                            WriteLog("step generate metar 6")

                            If DatabaseLayer.ISReportAuto(idmet) Then
                                DatabaseLayer.tblReports_Update(idmet, "METAR", StationID, txtResult.Text, Now(), True, False, username1, False, "NO Error")
                                MsgBox(GetMsgByCode_Lang("_0020", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                ' LastCreationReportTimeMETAR keeps wmono minus its last two
                                ' characters, that is, the date and hour without the correction
                                ' suffix: a key of the form yyyyMMdd1201 is stored as yyyyMMdd12.
                                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMETAR", (Mid$(wmono, 1, wmono.Length - 2)))
                                ' tmrSendMet is set to 5000 ms and enabled, and its counter is
                                ' zeroed so each send attempt starts fresh. The orange status
                                ' label shows the same localized message that is written to the
                                ' log.
                                tmrSendMet.Interval = 5000

                                tmrSendMet.Enabled = True
                                tmrSendMetCounter = 0
                                lblstatus.ForeColor = Color.Orange
                                lblstatus.Text = GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")))
                                WriteLog(GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))

                                WriteLog("step generate metar 7")

                            Else
                                MsgBox(GetMsgByCode_Lang("_0017", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))

                                WriteLog("step generate metar 8")
                            End If
                        Else
                            MsgBox(GetMsgByCode_Lang("_0027", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))

                            WriteLog("step generate metar 9")

                            mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMETAR", (Mid$(wmono, 1, wmono.Length - 2)))
                            tmrSendMet.Interval = 5000

                            tmrSendMet.Enabled = True
                            tmrSendMetCounter = 0
                            lblstatus.ForeColor = Color.Orange
                            lblstatus.Text = GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")))
                            WriteLog(GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))

                        End If

                        WriteLog("step generate metar 10")

                    Else

                        ' Unsent path: the same insert with the sending flag False. On an update
                        ' or an other-result outcome the registry time is still recorded, but no
                        ' timer is started.
                        Dim MetarInsertResult As Integer
                        MetarInsertResult = DatabaseLayer.tblReports_Insert(stWmocode, wmono, "METAR", StationID, txtResult.Text, Now(), False, False, username1, False, "NO Error")

                        WriteLog("step generate metar 11")

                        If MetarInsertResult = 2.0 Then
                            If Trim(txtResult.Text) = "" Then
                                MsgBox(GetMsgByCode_Lang("_0018", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                            End If
                        ElseIf MetarInsertResult = 3.0 Then

                            WriteLog("step generate metar 12")

                            If DatabaseLayer.ISReportAuto(idmet) Then
                                DatabaseLayer.tblReports_Update(idmet, "METAR", StationID, txtResult.Text, Now(), False, False, username1, False, "NO Error")
                                MsgBox(GetMsgByCode_Lang("_0020", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMETAR", (Mid$(wmono, 1, wmono.Length - 2)))

                            Else
                                MsgBox(GetMsgByCode_Lang("_0017", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                            End If
                        Else
                            WriteLog("step generate metar 13")
                            MsgBox(GetMsgByCode_Lang("_0027", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                            mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMETAR", (Mid$(wmono, 1, wmono.Length - 2)))

                        End If
                    End If

                Catch ex As Exception
                    ' Any exception from the station lookup, header parsing, insert or update ends
                    ' up here, and the message appends ex.Message to the localized text. The BUFR
                    ' step below still runs afterwards.
                    MsgBox(GetMsgByCode_Lang("_0055", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))) + ex.Message)
                End Try

                WriteLog("step generate metar 14")

                ' METAR_BUFR runs whenever chbxBufr is ticked, whether or not the insert above
                ' succeeded.
                If chbxBufr.Checked Then
                    METAR_BUFR()
                End If

                WriteLog("step generate metar 15")
            Else
                If radioSpeci.Checked Then
                    Try
                        Dim wmono As String

                        Dim StationID As Long

                        Try
                            If comboCOR.SelectedIndex = 1 Then
                                CorS = "02"
                            ElseIf comboCOR.SelectedIndex = 2 Then
                                CorS = "03"
                            ElseIf comboCOR.SelectedIndex = 3 Then
                                CorS = "04"
                            Else
                                ' Unlike METAR, a SPECI with no correction selected uses the
                                ' current minute as its suffix, so a SPECI made at 14:07 ends in
                                ' "07".
                                CorS = Format(Now.Minute, "00")
                            End If
                        Catch ex As Exception
                            WriteLog("comboCOR.SelectedIndex err " & ex.Message)
                            CorS = "01"
                        End Try

                        DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)

                        StationID = tblSensors_Main_Refff.Rows(0)("StationID").ToString


                        Dim tempValuesSt() As String = Split(txtResult.Text, vbCrLf)
                        Dim Header() As String = Split(tempValuesSt(1), " ")

                        Dim time As String = (Mid$(Header(2), 3, 2))

                        ' After minute 45 the hour is rounded up to the next one, so 14:50 gives
                        ' "15". The date part comes from the same rounded time. This replaces the
                        ' hour read from the header above.
                        Dim RepTime As Date = Now
                        If RepTime.Minute > 45 Then
                            Dim Curtime As Date = RepTime.AddHours(1)
                            time = Curtime.Hour
                            RepTime = Curtime
                        Else
                            time = RepTime.Hour
                        End If

                        If chkCOR.Checked Then
                            ' wmono uses the rounded date and a two-digit hour. At 14:50 with no
                            ' correction it is yyyyMMdd + "15" + "50". At 23:50 both the hour
                            ' ("00") and the date move on to the next day. idSpeci then adds the
                            ' type code "04" in front.
                            wmono = Format(RepTime, "yyyyMMdd" + Format(CInt(time), "00") + CorS)

                            idSpeci = CStr(stWmocode) + "04" + wmono
                        Else
                            wmono = Format(RepTime, "yyyyMMdd" + Format(CInt(time), "00") + CorS)
                            idSpeci = CStr(stWmocode) + "04" + wmono
                        End If

                        If chbxSending.Checked Then
                            Dim SpeciInsertResult As Integer
                            ' SPECI results are handled as for METAR, but with their own messages
                            ' and tmrSendSpeci, and no LastCreationReportTime value is written.
                            SpeciInsertResult = DatabaseLayer.tblReports_Insert(stWmocode, wmono, "SPECI", StationID, txtResult.Text, Now(), True, False, username1, False, "NO Error")

                            If SpeciInsertResult = 2 Then
                                If Trim(txtResult.Text) = "" Then
                                    MsgBox(GetMsgByCode_Lang("_0018", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                End If
                            ElseIf SpeciInsertResult = 3 Then

                                If DatabaseLayer.ISReportAuto(idSpeci) Then
                                    DatabaseLayer.tblReports_Update(idSpeci, "SPECI", StationID, txtResult.Text, Now(), True, False, username1, False, "NO Error")
                                    MsgBox(GetMsgByCode_Lang("_0022", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                    tmrSendSpeci.Interval = 5000
                                    tmrSendSpeci.Enabled = True
                                    tmrSendSpeciCounter = 0
                                    lblstatus.ForeColor = Color.Orange
                                    lblstatus.Text = GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")))
                                    WriteLog(GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                Else
                                    MsgBox(GetMsgByCode_Lang("_0017", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                End If
                            Else
                                MsgBox(GetMsgByCode_Lang("_0029", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                tmrSendSpeci.Interval = 5000
                                tmrSendSpeci.Enabled = True
                                tmrSendSpeciCounter = 0
                                lblstatus.ForeColor = Color.Orange
                                lblstatus.Text = GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")))
                                WriteLog(GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                            End If
                        Else
                            Dim SpeciInsertResult As Integer
                            SpeciInsertResult = DatabaseLayer.tblReports_Insert(stWmocode, wmono, "SPECI", StationID, txtResult.Text, Now(), False, False, username1, False, "NO Error")
                            If SpeciInsertResult = 2 Then
                                If Trim(txtResult.Text) = "" Then
                                    MsgBox(GetMsgByCode_Lang("_0018", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                End If
                            ElseIf SpeciInsertResult = 3 Then

                                If DatabaseLayer.ISReportAuto(idSpeci) Then
                                    DatabaseLayer.tblReports_Update(idSpeci, "SPECI", StationID, txtResult.Text, Now(), False, False, username1, False, "NO Error")
                                    MsgBox(GetMsgByCode_Lang("_0022", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                Else
                                    MsgBox(GetMsgByCode_Lang("_0017", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                End If
                            Else
                                MsgBox(GetMsgByCode_Lang("_0029", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                            End If
                        End If
                    Catch ex As Exception
                        ' Errors in any SPECI step are reported here. SPECI_BUFR still runs
                        ' afterwards if chbxBufr is ticked.
                        MsgBox(GetMsgByCode_Lang("_0033", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))) + ex.Message)
                    End Try

                    If chbxBufr.Checked Then
                        SPECI_BUFR()
                    End If
                Else
                    ' Half-hourly report: the suffix defaults to "01" as for METAR, while the hour
                    ' and date are rounded as for SPECI, so 09:50 gives hour "10".
                    Try
                        Try
                            If comboCOR.SelectedIndex = 1 Then
                                CorS = "02"
                            ElseIf comboCOR.SelectedIndex = 2 Then
                                CorS = "03"
                            ElseIf comboCOR.SelectedIndex = 3 Then
                                CorS = "04"
                            Else
                                CorS = "01"
                            End If
                        Catch ex As Exception
                            WriteLog("comboCOR.SelectedIndex err " & ex.Message)
                            CorS = "01"
                        End Try
                        Dim wmono As String
                        Dim StationID As Long

                        DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)

                        StationID = tblSensors_Main_Refff.Rows(0)("StationID").ToString

                        Dim tempValuesSt() As String = Split(txtResult.Text, vbCrLf)
                        Dim Header() As String = Split(tempValuesSt(1), " ")

                        Dim time As String = (Mid$(Header(2), 3, 2))

                        Dim RepTime As Date = Now
                        If RepTime.Minute > 45 Then
                            Dim Curtime As Date = RepTime.AddHours(1)
                            time = Curtime.Hour
                            RepTime = Curtime
                        Else
                            time = RepTime.Hour
                        End If
                        If chkCOR.Checked Then
                            wmono = Format(RepTime, "yyyyMMdd" + Format(CInt(time), "00") + CorS)

                            ' Type code "03" marks the half-hourly id that ISReportAuto and
                            ' tblReports_Update receive.
                            idMetarHalf = CStr(stWmocode) + "03" + wmono
                        Else
                            wmono = Format(RepTime, "yyyyMMdd" + Format(CInt(time), "00") + CorS)

                            idMetarHalf = CStr(stWmocode) + "03" + wmono
                        End If

                        If chbxSending.Checked Then
                            Dim MetarHalfInsertResult As Integer
                            ' Results are handled as for the other kinds, with tmrSendMetarHalf
                            ' and tmrSendMetarhalfCounter started on the update and other-result
                            ' paths.
                            MetarHalfInsertResult = DatabaseLayer.tblReports_Insert(stWmocode, wmono, "METARHALFHOUR", StationID, txtResult.Text, Now(), True, False, username1, False, "NO Error")
                            If MetarHalfInsertResult = 2.0 Then
                                If Trim(txtResult.Text) = "" Then
                                    MsgBox(GetMsgByCode_Lang("_0018", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                End If
                            ElseIf MetarHalfInsertResult = 3.0 Then

                                If DatabaseLayer.ISReportAuto(idMetarHalf) Then
                                    DatabaseLayer.tblReports_Update(idMetarHalf, "METARHALFHOUR", StationID, txtResult.Text, Now(), True, False, username1, False, "NO Error")
                                    MsgBox(GetMsgByCode_Lang("_0021", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                    tmrSendMetarHalf.Interval = 5000
                                    tmrSendMetarHalf.Enabled = True
                                    tmrSendMetarhalfCounter = 0
                                    lblstatus.ForeColor = Color.Orange
                                    lblstatus.Text = GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")))
                                    WriteLog(GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                Else
                                    MsgBox(GetMsgByCode_Lang("_0017", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                End If
                            Else
                                MsgBox(GetMsgByCode_Lang("_0028", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))

                                tmrSendMetarHalf.Interval = 5000
                                tmrSendMetarHalf.Enabled = True
                                tmrSendMetarhalfCounter = 0
                                lblstatus.ForeColor = Color.Orange
                                lblstatus.Text = GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language")))
                                WriteLog(GetMsgByCode_Lang("_0016", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                            End If
                        Else
                            Dim MetarHalfInsertResult As Integer
                            MetarHalfInsertResult = DatabaseLayer.tblReports_Insert(stWmocode, wmono, "METARHALFHOUR", StationID, txtResult.Text, Now(), False, False, username1, False, "NO Error")
                            If MetarHalfInsertResult = 2.0 Then
                                If Trim(txtResult.Text) = "" Then
                                    MsgBox(GetMsgByCode_Lang("_0018", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                End If
                            ElseIf MetarHalfInsertResult = 3.0 Then

                                If DatabaseLayer.ISReportAuto(idMetarHalf) Then
                                    DatabaseLayer.tblReports_Update(idMetarHalf, "METARHALFHOUR", StationID, txtResult.Text, Now(), False, False, username1, False, "NO Error")
                                    MsgBox(GetMsgByCode_Lang("_0021", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                Else
                                    MsgBox(GetMsgByCode_Lang("_0017", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                                End If
                            Else
                                MsgBox(GetMsgByCode_Lang("_0027", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))))
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox(GetMsgByCode_Lang("_0033", (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language"))) + ex.Message)
                    End Try

                    ' METAR_BUFRHalf runs after the Try whatever the insert result was, including
                    ' after an error.
                    If chbxBufr.Checked Then
                        METAR_BUFRHalf()
                    End If
                End If
            End If


            '------ select the weather type and add it to the database
            If Trim(txtPhenomena.Text).Contains("TS") Then
                ' String.Contains is case-sensitive even under Option Compare Text, so only an
                ' upper-case "TS" matches. Each of the three writes has its own Try, so a failure
                ' in one is ignored and the others still run. The timestamp is the current time
                ' with the seconds set to zero, so 14:37:52 becomes 14:37:00, and CDate parses it
                ' back.
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Thunder Storme", CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), PhenomenaToNumber(txtPhenomena.Text))
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), PhenomenaToNumber(txtPhenomena.Text), "Thunder Storme")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), PhenomenaToNumber(txtPhenomena.Text), "Thunder Storme")
                Catch ex As Exception
                End Try
            End If
            ' GR or GS both count as hail. A text containing both TS and GR is written twice, once
            ' under each name, with the same number from PhenomenaToNumber.
            If Trim(txtPhenomena.Text).Contains("GR") Or Trim(txtPhenomena.Text).Contains("GS") Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Hail", CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), PhenomenaToNumber(txtPhenomena.Text))
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), PhenomenaToNumber(txtPhenomena.Text), "Hail")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), PhenomenaToNumber(txtPhenomena.Text), "Hail")
                Catch ex As Exception
                End Try
            End If
            '----------end   
            Dim V As String = ""
            Try
                V = mdlConfig.MetarFrmptr.txtHVisibility.Text.Trim
                ' Option Compare Text makes these comparisons ignore case, so "KM" also matches. A
                ' unit of "m", or no unit selected, leaves V exactly as typed.
                If mdlConfig.MetarFrmptr.CmbVisibility.SelectedItem = "m" Then
                ElseIf mdlConfig.MetarFrmptr.CmbVisibility.SelectedItem = "Km" Then
                    ' Kilometres are stored as metres: "1.5" Km becomes 1500. If the conversion
                    ' fails, V is cleared, and nothing is written below.
                    V = CDbl(V) * 1000
                End If
            Catch ee As Exception
                ' A failed conversion, such as letters in the box while Km is selected, empties V,
                ' so no visibility value is written.
                V = ""
            End Try


            ' Visibility, in metres, goes to the same three tables as the phenomena, and each
            ' write is guarded on its own.
            If Not V = "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Visibility", CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), V)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), V, "Visibility")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, CDate(Format(DateTime.Now, "yyyy/MM/dd HH:mm:00")), V, "Visibility")
                Catch ex As Exception
                End Try
            End If

            Try

                If DatabaseLayer.IsExistSensor("PresentWeather") Then
                    If Not txtPhenomena.Text = "" Then
                        Try
                            Dim NumberOfSonati As Double = PhenomenaToNumber(txtPhenomena.Text)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Catch ex As Exception

            End Try
            ' Failures of Insert_Sensor_For_Sonati are swallowed, so the handler still goes on to
            ' re-enable Button7.
            Try
                Insert_Sensor_For_Sonati()
            Catch ex As Exception

            End Try
            ' Button7 stays disabled during the delay(3000) pause and is enabled only afterwards,
            ' so the user cannot start another save until then.
            delay(3000)
            mdlConfig.MetarFrmptr.Button7.Enabled = True
        End If
    End Sub


End Class
