' Handles the save step of the CLIMAT entry form. Button2_Click renumbers the ZCZC header in
' txtClimat, looks up the station by stWmocode, and inserts or updates the text report in the
' reports table; when chbxSending is checked it also starts tmrSendClimat. When chbxBufr is
' checked it then calls CLIMAT_BUFR, which builds an edition 4 BUFR message and stores it the same
' way under its own key. Both paths share stWmocode, tblSensors_Main_Refff and the registry
' Username, and an insert that returns 3 can lead to an update.
Option Compare Text

Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form

    Private Sub txt4MaxAvgTempDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4MaxAvgTempDay.TextChanged

    End Sub

    Private Sub txt4MaxRainDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4MaxRainDay.TextChanged

    End Sub

    Private Sub txt4MinAvgTempDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4MinAvgTempDay.TextChanged

    End Sub

    Private Sub txt4MaxWSDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4MaxWSDay.TextChanged

    End Sub

    Private Sub txt4MaxTempDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4MaxTempDay.TextChanged


    End Sub

    Private Sub txt4MinTempDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4MinTempDay.TextChanged

    End Sub

    ''' <summary>
    ''' Keeps the reading within 0 to 24: a value such as 25 or -1 is cleared, while 12 or 24 stays.
    ''' Text that CDbl cannot convert, such as an empty box or a lone minus sign, throws and is
    ''' caught, so partial input stays as typed. Clearing the box raises this event again, and the
    ''' empty text then ends in the same catch.
    ''' </summary>
    Private Sub txt4TempMinRead_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4TempMinRead.TextChanged

        Try
            If CDbl(txt4TempMinRead.Text) > 24 Or CDbl(txt4TempMinRead.Text) < 0 Then
                txt4TempMinRead.Text = ""

            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Applies the same 0 to 24 rule as txt4TempMinRead_TextChanged to the maximum reading.
    ''' </summary>
    Private Sub txt4TempMaxRead_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt4TempMaxRead.TextChanged

        Try

            If CDbl(txt4TempMaxRead.Text) > 24 Or CDbl(txt4TempMaxRead.Text) < 0 Then
                txt4TempMaxRead.Text = ""

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim y As MsgBoxResult

        ' Asks for confirmation first; a No answer leaves both the text and the database
        ' untouched.
        y = MsgBox(GetMsgByCode_Lang("_0575", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If y = MsgBoxResult.No Then
            Exit Sub
        End If

        Try

            If txtClimat.Text <> "" Then

                Dim line_clim() As String
                Dim bulletinTime As String
                Dim climat_str As String

                line_clim = Split(txtClimat.Text, vbCrLf)
                bulletinTime = GetZCZCNumber()

                ' Only the first line is checked for ZCZC. When it is found, every occurrence of
                ' that whole line in the text is replaced by ZCZC and the number from
                ' GetZCZCNumber, so a resend carries a fresh number.
                If line_clim(0).Contains("ZCZC") Then
                    climat_str = "ZCZC " & bulletinTime
                    txtClimat.Text = txtClimat.Text.Replace(line_clim(0), climat_str)
                End If

            End If

            ' The button stays disabled through the whole save and the 3000 ms delay below, until
            ' it is re-enabled at the end.
            frmClimatptr.Button2.Enabled = False

            If txtClimat.Text = "" Then
                MsgBox(GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            Else
                Dim strData1 As String = txtClimat.Text
                Dim id_icao As Long
                Dim id_iko As String
                Try
                    ' Fills tblSensors_Main_Refff with the station row for stWmocode. Only the
                    ' first row's StationID is used, and having no row throws into the climat2
                    ' handler.
                    DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                    id_icao = CLng(tblSensors_Main_Refff.Rows(0).Item("StationID").ToString)

                    Dim str_climat As String
                    str_climat = txtClimat.Text
                    Try
                        Dim array_line() As String
                        Dim array_groups() As String
                        array_line = Split(str_climat, vbCrLf)
                        array_groups = Split(array_line(1), " ")

                        ' Takes characters 3 and 4 of the third group on the second line; for a
                        ' group "12345" this gives "34". If the text is too short, message _0034
                        ' is shown and the text report is not stored.
                        id_iko = Mid(array_groups(2), 3, 2)

                    Catch ex As Exception
                        MsgBox(GetMsgByCode_Lang("_0034", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        ' Rethrowing sends control to the outer handler, which shows a second,
                        ' climat2 message and skips storing. The BUFR step below still runs when
                        ' chbxBufr is checked.
                        Throw
                    End Try

                    Dim snd_word As String
                    Dim flag_unam As Integer
                    ' An empty Username is stored as a single space.
                    If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
                        snd_word = " "
                    Else
                        snd_word = GetRegKey("Software\Lordabex\AWS\Config", "Username")
                    End If

                    ' The report key is the station code, then 06, then Now formatted with id_iko
                    ' inserted into the format string. With id_iko 34, the tail is the eight-digit
                    ' year, month and day followed by 3401. The final 01 marks a save with sending
                    ' checked; the unchecked branch uses 00.
                    idclimat = stWmocode & "06" & Format(Now, "yyyyMMdd" & id_iko & "01")
                    If chbxSending.Checked Then
                        ' The seventh argument is True here and False in the unchecked branch. The
                        ' date part passed here has no station prefix, unlike idclimat.
                        flag_unam = DatabaseLayer.tblReports_Insert(stWmocode, Format(Now, "yyyyMMdd" & id_iko & "01"), "CLIMAT", id_icao, strData1, System.DateTime.Now, True, False, snd_word, False, "NO Error")
                        ' Return value 2 shows _0018 only when the text is whitespace alone,
                        ' because empty text was already handled above.
                        If flag_unam = 2 Then

                            If Trim(txtClimat.Text) = "" Then
                                MsgBox(GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                            End If
                        ElseIf flag_unam = 3 Then
                            ' On return 3 the stored row is overwritten only when
                            ' ISReportAuto(idclimat) returns True; otherwise _0017 is shown and
                            ' nothing changes.
                            If DatabaseLayer.ISReportAuto(idclimat) = True Then
                                DatabaseLayer.tblReports_Update(idclimat, "CLIMAT", id_icao, strData1, System.DateTime.Now, True, False, snd_word, False, "NO Error")
                                MsgBox(GetMsgByCode_Lang("_0024", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

                                ' Starts tmrSendClimat at 5000 ms with its counter reset to 0 and
                                ' turns the status orange. The same start happens for any return
                                ' other than 2 or 3.
                                tmrSendClimat.Interval = 5000
                                tmrSendClimat.Enabled = True
                                tmrSendClimatCounter = 0
                                lblstatus.ForeColor = Color.Orange
                                lblstatus.Text = GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                                WriteLog(GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                            Else
                                MsgBox(GetMsgByCode_Lang("_0017", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                            End If
                        Else
                            MsgBox(GetMsgByCode_Lang("_0031", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                            tmrSendClimat.Interval = 5000
                            tmrSendClimat.Enabled = True
                            tmrSendClimatCounter = 0
                            lblstatus.ForeColor = Color.Orange
                            lblstatus.Text = GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                            WriteLog(GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                        End If

                    Else
                        ' Saving without sending uses the same key ending in 00, and no timer is
                        ' started for any return value.
                        idclimat = stWmocode & "06" & Format(Now, "yyyyMMdd" & id_iko & "00")
                        flag_unam = DatabaseLayer.tblReports_Insert(stWmocode, Format(Now, "yyyyMMdd" & id_iko & "00"), "CLIMAT", id_icao, strData1, System.DateTime.Now, False, False, snd_word, False, "NO Error")
                        If flag_unam = 2 Then
                            If Trim(txtClimat.Text) = "" Then
                                MsgBox(GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                            End If
                        ElseIf flag_unam = 3 Then
                            If DatabaseLayer.ISReportAuto(idclimat) = True Then
                                DatabaseLayer.tblReports_Update(idclimat, "CLIMAT", id_icao, strData1, System.DateTime.Now, False, False, snd_word, False, "NO Error")
                                MsgBox(GetMsgByCode_Lang("_0024", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                            Else
                                MsgBox(GetMsgByCode_Lang("_0017", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                            End If
                        Else
                            MsgBox(GetMsgByCode_Lang("_0031", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        End If

                    End If
                Catch ex As Exception
                    MsgBox("climat2: " & ex.Message)
                End Try

                ' Runs after the text path whether or not storing succeeded, because that path's
                ' errors are caught above.
                If chbxBufr.Checked Then
                    CLIMAT_BUFR()
                End If
            End If

            delay(3000)
            frmClimatptr.Button2.Enabled = True

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Encodes the CLIMAT data as a BUFR edition 4 message filled by _assign_bufr_parameters, then
    ''' stores ToFullReport(stIKoCode, 1) under Now formatted as yyyyMMddHH01. In that key, the hour
    ''' and a literal 01 take the place of the id_iko part used by the text report. It always saves
    ''' with the seventh argument True, whatever chbxSending shows.
    ''' </summary>
    Sub CLIMAT_BUFR()
        Dim bufrmsg As CLS_CLIMAT_BUFR = New CLS_CLIMAT_BUFR(CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        _assign_bufr_parameters(bufrmsg)
        Dim snd_word As String
        Dim minute As String
        If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
            snd_word = " "
        Else
            snd_word = GetRegKey("Software\Lordabex\AWS\Config", "Username")
        End If

        Try

            DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
            ' StationID is converted with CInt here, not CLng as in Button2_Click. A missing
            ' station row throws, and the outer handler then ends the method without a log entry.
            Dim id_icao As Integer = CInt(tblSensors_Main_Refff.Rows(0).Item("StationID").ToString)

            Try
                Dim id_bufr As Integer
                id_bufr = DatabaseLayer.tblReports_Insert_Bufr(stWmocode, Format(Now, "yyyyMMddHH01"), "CLIMAT_BUFR", id_icao, bufrmsg.ToFullReport(stIKoCode, 1), System.DateTime.Now, True, False, snd_word, False, "NO Error")
                ' Return 2 only logs a bare label. Return 3 rewrites the existing row with a
                ' freshly built report and logs _0041. Any other value logs _0047.
                If id_bufr = 2 Then
                    WriteLog("Climat bufr: ")
                ElseIf id_bufr = 3 Then
                    minute = Format(System.DateTime.Now().Minute, "00")
                    DatabaseLayer.tblReports_Update_BUFR(stWmocode, Format(Now, "yyyyMMddHH01"), "CLIMAT_BUFR", id_icao, bufrmsg.ToFullReport(stIKoCode, 1), System.DateTime.Now, True, False, snd_word, False, "NO Error")
                    WriteLog(GetMsgByCode_Lang("_0041", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                Else
                    WriteLog(GetMsgByCode_Lang("_0047", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                End If
            Catch ex As Exception
                ' Insert, update and encoding errors are written to the log instead of being shown
                ' to the user.
                WriteLog(" buffer Climat: " + ex.Message)
            End Try

        Catch ex As Exception
        End Try
    End Sub

End Class
