' Saves the edited buoy report and optionally queues it for sending. After a yes/no confirmation
' it renumbers the ZCZC header and builds a correction suffix and two report identifiers from the
' clock and the selected UTC hour. It then inserts the report through DatabaseLayer, and the
' result code decides whether the report is stored, an existing record is overwritten, or the
' handler stops. Sampling parameters are written next, BUFR output is produced if it is ticked,
' and the button is re-enabled after a pause. Option Compare Text makes string comparisons such as
' = "" case-insensitive.
Option Compare Text

Partial Public Class frmBuoy
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ms As Long
        Dim re As String
        Dim idrep_Send As String
        ms = MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0575", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        ' MsgBox returns 7 for No, so declining leaves the report and database untouched.
        If ms = 7 Then Exit Sub

        If txtReport.Text <> "" Then
            Dim TX() As String
            TX = Split(txtReport.Text, vbCrLf)
            Dim newzczc As String = MDL_Main.GetZCZCNumber()
            ' Only a first line containing ZCZC is renewed, and the whole line is rebuilt as "ZCZC
            ' " plus the new number. Replace swaps every occurrence of that line's text, not just
            ' the first.
            If TX(0).Contains("ZCZC") Then
                Dim zczc As String = "ZCZC " & newzczc
                txtReport.Text = txtReport.Text.Replace(TX(0), zczc)
            End If
        End If
        ' Button2 stays disabled while saving and is re-enabled at both early exits and at the
        ' end.
        frmBuoyptr.Button2.Enabled = False
        Dim cor As String
        ' An empty username is stored as a single space rather than an empty string.
        If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
            re = " "
        Else
            re = GetRegKey("Software\Lordabex\AWS\Config", "Username")
        End If

        Try

            ' Indexes 1 to 3 map to "02" to "04". Index 0 or no selection (-1) gives "01".
            If comboCOR.SelectedIndex = 1 Then
                cor = "02"
            ElseIf comboCOR.SelectedIndex = 2 Then
                cor = "03"
            ElseIf comboCOR.SelectedIndex = 3 Then
                cor = "04"
            Else
                cor = "01"
            End If
        Catch ex As Exception
            WriteLog("comboCOR.SelectedIndex err " & ex.Message)
            cor = "01"
        End Try


        Try

            ' Rows(0) throws when no station matches stWmocode. The Catch below reports it, and no
            ' insert happens.
            DatabaseLayer.tblStations_SelectRowByWMOCode(mduMain.tblSensors_Main_Refff, stWmocode)
            Dim st As Integer = tblSensors_Main_Refff.Rows(0)("StationID").ToString
            Dim BOUYs As String = txtReport.Text
            Dim bou() As String = Split(BOUYs, vbCrLf)

            ' The report needs a second line with at least three space-separated groups, or
            ' indexing fails and the Catch handles it.
            Dim c() As String = Split(bou(1), " ")

            Dim Month As String = Mid(c(2), 3, 2)
            If chkCOR.Checked = True Then
                ' At local hour 23 with UTC "00" selected, the identifiers take tomorrow's date.
                ' Otherwise they use today. For example, UTC 6 with cor "01" makes idrep_Send
                ' today's yyyyMMdd plus "0601", and idbouy stWmocode plus "05" plus that same
                ' string.
                If Now.Hour = 23 And Format(CInt(cmbUTC.SelectedItem), "00") = "00" Then
                    Dim ss As Date
                    ss = Now.AddDays(1)
                    idrep_Send = Format(ss, "yyyyMMdd") & "00" & cor
                    idbouy = stWmocode & "05" & Format(ss, "yyyyMMdd") & "00" & cor
                Else
                    idrep_Send = Format(Now, "yyyyMMdd") & Format(CInt(cmbUTC.SelectedItem), "00") & cor
                    idbouy = stWmocode & "05" & Format(Now, "yyyyMMdd") & Format(CInt(cmbUTC.SelectedItem), "00") & cor
                End If

            Else
                If Now.Hour = 23 And Format(CInt(cmbUTC.SelectedItem), "00") = "00" Then
                    Dim ss As Date
                    ss = Now.AddDays(1)
                    idrep_Send = Format(ss, "yyyyMMdd") & "00" & cor
                    idbouy = stWmocode & "05" & Format(ss, "yyyyMMdd") & "00" & cor
                Else
                    idrep_Send = Format(Now, "yyyyMMdd") & Format(CInt(cmbUTC.SelectedItem), "00") & cor

                    idbouy = stWmocode & "05" & Format(Now, "yyyyMMdd") & Format(CInt(cmbUTC.SelectedItem), "00") & cor
                End If


            End If

            If chbxSending.Checked = True Then
                ' The seventh argument is True here and False in the unsent branch below, which is
                ' the only difference between the two inserts.
                Dim result As Integer = DatabaseLayer.tblReports_Insert(stWmocode, idrep_Send, "BOUY", st, txtReport.Text, DateTime.Now, True, False, re, False, "NO Error")

                ' Code 2 only warns when the text is blank. Code 3 goes through ISReportAuto. Any
                ' other code counts as a successful save.
                If result = 2 Then
                    If Trim(txtReport.Text) = "" Then
                        MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If
                ElseIf result = 3 Then
                    Dim rr As Boolean
                    ' An existing report is overwritten only when ISReportAuto(idbouy) returns
                    ' True. Otherwise the handler exits and skips the sampling insert and BUFR.
                    rr = DatabaseLayer.ISReportAuto(idbouy)
                    If rr = True Then
                        DatabaseLayer.tblReports_Update(idbouy, "BOUY", st, txtReport.Text, DateTime.Now, True, False, re, False, "NO Error")
                        MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0023", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        ' The stored time uses today's date even when the identifier rolled to the
                        ' next day.
                        SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeBUOY", Format(Now, "yyyyMMdd") & Format(CInt(cmbUTC.SelectedItem), "00"))
                        ' Sending is started by tmrSendBouy after 5 seconds, with its counter
                        ' reset.
                        tmrSendBouy.Interval = 5000
                        tmrSendBouy.Enabled = True
                        tmrSendBouyCounter = 0
                        lblstatus.ForeColor = Color.Orange
                        lblstatus.Text = mdlMSGBox.GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                        mduMain.WriteLog(mdlMSGBox.GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                    Else
                        MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0017", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        frmBuoyptr.Button2.Enabled = True
                        Exit Sub
                    End If
                Else
                    MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0030", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeBUOY", Format(Now, "yyyyMMdd") & Format(CInt(cmbUTC.SelectedItem), "00"))
                    tmrSendBouy.Interval = 5000
                    tmrSendBouy.Enabled = True
                    tmrSendBouyCounter = 0
                    lblstatus.ForeColor = Color.Orange
                    lblstatus.Text = mdlMSGBox.GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                    mduMain.WriteLog(mdlMSGBox.GetMsgByCode_Lang("_0016", GetRegKey("Software\Lordabex\AWS\Config", "language")))

                End If

            Else
                ' This inserts the same report as above but with the sending flag False, and no
                ' timer is armed.
                Dim result As Integer = DatabaseLayer.tblReports_Insert(stWmocode, idrep_Send, "BOUY", st, txtReport.Text, DateTime.Now, False, False, re, False, "NO Error")
                If result = 2 Then
                    If Trim(txtReport.Text) = "" Then
                        MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0018", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If
                ElseIf result = 3 Then
                    Dim rr As Boolean
                    rr = DatabaseLayer.ISReportAuto(idbouy)
                    If rr = True Then
                        DatabaseLayer.tblReports_Update(idbouy, "BOUY", st, txtReport.Text, DateTime.Now, False, False, re, False, "NO Error")
                        MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0023", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                        SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeBUOY", Format(Now, "yyyyMMdd") & Format(CInt(cmbUTC.SelectedItem), "00"))
                    Else
                        MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0017", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                        frmBuoyptr.Button2.Enabled = True
                        Exit Sub
                    End If
                Else
                    MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0030", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeBUOY", Format(Now, "yyyyMMdd") & Format(CInt(cmbUTC.SelectedItem), "00"))
                End If
            End If

            ' This runs after every insert outcome that did not exit early.
            insert_Bouy_Parameters_To_Samplings()

        Catch ex As Exception
            ' Any failure in the block only shows a message. BUFR generation and re-enabling still
            ' follow.
            MsgBox("Buoy: " & ex.Message)
        End Try
        If chbxBufr.Checked = True Then
            BOUY_BUFR()
        End If

        ' The 3-second delay holds Button2 disabled a little longer before it is re-enabled.
        delay(3000)
        frmBuoyptr.Button2.Enabled = True
    End Sub

End Class
