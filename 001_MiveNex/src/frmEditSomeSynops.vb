' Shows the eight three-hourly SYNOP slots, 00 to 21, for the date in DateTimePicker1 and saves
' edited texts for the rows the user ticks. On load, a registry value picks the caption language,
' then SelectSynopsInDay fills the grid with template messages and lays any reports already stored
' for the station and day over them; Button1 repeats that load. btnSaveChanges_Click finds the
' station ID from stWmocode and queries the day again into tblsynopTemp. For each ticked,
' non-empty row it then inserts a report, or tries an insert and updates instead when that insert
' returns 3. Option Compare Text makes every string equality test here case-insensitive.
Option Compare Text
Option Explicit On

Public Class frmEditSomeSynops
    ''' <summary>
    ''' Holds the day's stored reports for the grid loader; each load fills it from the same day
    ''' query the save handler uses.
    ''' </summary>
    Dim tblsynop As New DataTable
    ''' <summary>
    ''' Filled by the save handler just before writing; its row count alone decides whether every
    ''' ticked row is inserted fresh.
    ''' </summary>
    Dim tblsynopTemp As New DataTable

    Private Sub btnSaveChanges_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveChanges.Click
        ' Taken from the first row of the station lookup by WMO code and passed to every insert
        ' and update below.
        Dim _Stationid As Integer
        Dim repdate As String
        ' Stays empty if reading the registry throws, and becomes a single space when the Username
        ' value is empty, so the stored user is never the empty string from the registry.
        Dim userNameSetting As String = ""
        Try
            Call DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
            ' If the station lookup fails or finds no row, the failure is logged and nothing is
            ' saved.
            _Stationid = CInt(tblSensors_Main_Refff.Rows(0)("StationID").ToString)
        Catch ex As Exception
            ' Message code _0177 is looked up in the configured language and prefixed to the
            ' exception text; the same pattern logs every failure in this handler.
            Call WriteLog(GetMsgByCode_Lang("_0177", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))) & ex.Message)
            Exit Sub
        End Try

        Try
            If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
                userNameSetting = " "
            Else
                userNameSetting = CStr(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "Username"))
            End If
        Catch ex As Exception

        End Try

        Try
            ' A failed query is logged and stops the save, so the insert-or-update choice below
            ' only goes on a completed query.
            If DatabaseLayer.usp_tblReports_Select_Synop_BYDay(tblsynopTemp, stWmocode, Format(DateTimePicker1.Value, "yyyy/MM/dd")) <> 0 Then
                Throw New Exception("usp_tblReports_Select_Synop_BYDay")
            End If
        Catch ex As System.Exception
            Call WriteLog(GetMsgByCode_Lang("_0177", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))) & ex.Message)
            Exit Sub
        End Try

        Try

            ' Walks every grid row, but only rows whose selected cell is True and whose Synop cell
            ' holds a value are written; others fall through untouched.
            For i = 0 To DataGridViewSynops.Rows.Count - 1
                If DataGridViewSynops.Rows(i).Cells("selected").Value = True Then
                    If DataGridViewSynops.Rows(i).Cells("Synop").Value = Nothing Then
                        'skip
                    Else
                        ' With no stored report for the day, each ticked row is new, so it is
                        ' inserted with an ID built from the picked date and the row's hour.
                        If tblsynopTemp.Rows.Count = 0 Then
                            ' Date, hour and "30" are joined, so the 06 row gives yyyyMMdd
                            ' followed by 0630, twelve digits in all.
                            repdate = Format(DateTimePicker1.Value, "yyyyMMdd") + DataGridViewSynops.Rows(i).Cells("hour").Value.ToString + "30"
                            ' The report time sent is the chosen day at 00:59:59 for every slot,
                            ' not the slot's own hour.
                            Call DatabaseLayer.tblReports_Insert(stWmocode, repdate, "SYNOP", _Stationid, DataGridViewSynops.Rows(i).Cells("Synop").Value.ToString, Format(DateTimePicker1.Value, "yyyy/MM/dd 00:59:59"), True, True, userNameSetting, False, "NO Error")
                            Call WriteLog(repdate & "سینوپ ذخیره شد=" & CStr(i))
                        Else

                            ' Even when the day has reports, a row whose ReportID cell is empty
                            ' was not filled from the database, so it is inserted like a new row.
                            If DataGridViewSynops.Rows(i).Cells("ReportID").Value = Nothing Then
                                repdate = Format(DateTimePicker1.Value, "yyyyMMdd") + DataGridViewSynops.Rows(i).Cells("hour").Value.ToString + "30"
                                Call DatabaseLayer.tblReports_Insert(stWmocode, repdate, "SYNOP", _Stationid, DataGridViewSynops.Rows(i).Cells("Synop").Value.ToString, Format(DateTimePicker1.Value, "yyyy/MM/dd 00:59:59"), True, True, userNameSetting, False, "NO Error")
                                Call WriteLog(repdate & "سینوپ ذخیره شد=" & CStr(i))
                            Else
                                ' idsyn is set here and reused for the update key and the log line
                                ' below.
                                idsyn = DataGridViewSynops.Rows(i).Cells("ReportID").Value.ToString
                                ' Mid is 1-based, so this keeps characters 8 to 17 of the stored
                                ' ID. The loader reads the hour from characters 16 to 17, so the
                                ' slice ends with the hour, and adding "30" gives the same date,
                                ' hour, 30 layout as new rows.
                                repdate = Mid(idsyn, 8, 10) & "30"

                                ' The insert is tried first for existing rows too; its return
                                ' value chooses between keeping it and updating instead.
                                Dim rp As String = DatabaseLayer.tblReports_Insert(stWmocode, repdate, "SYNOP", _Stationid, DataGridViewSynops.Rows(i).Cells("Synop").Value.ToString, Format(DateTimePicker1.Value, "yyyy/MM/dd 00:59:59"), True, True, userNameSetting, False, "NO Error")
                                ' CDbl throws if the insert returns non-numeric text. The outer
                                ' Catch then logs it, stops the loop and skips the success box,
                                ' while rows already written stay saved.
                                If CDbl(rp) = 3 Then
                                    ' The update is keyed by the stored ReportID itself, not by
                                    ' the rebuilt repdate.
                                    Call DatabaseLayer.tblReports_Update(idsyn, "SYNOP", _Stationid, DataGridViewSynops.Rows(i).Cells("Synop").Value.ToString, Format(DateTimePicker1.Value, "yyyy/MM/dd 00:59:59"), True, True, userNameSetting, False, "NO Error")
                                    Call WriteLog("سینوپ بروزرسانی  شد" & CStr(i))
                                Else
                                    ' Any return other than 3 is logged as a save under the stored
                                    ' ID.
                                    Call WriteLog(idsyn & "سینوپ ذخیره شد=" & CStr(i))
                                End If

                            End If
                        End If
                    End If
                End If
            Next
            ' Shown once the loop ends, even if no row was ticked or every ticked row was skipped.
            MsgBox(GetMsgByCode_Lang("_0176", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), MsgBoxStyle.Information)
        Catch ex As Exception
            Call WriteLog(GetMsgByCode_Lang("_0177", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))) & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch each time, so unsaved edits in the grid are discarded on
    ''' every call.
    ''' </summary>
    Sub SelectSynopsInDay()
        Try
            ' A failure to clear is ignored and the rows below are still added.
            Me.DataGridViewSynops.Rows.Clear()
        Catch ex As Exception

        End Try

        ' The templates span several lines, so wrapping plus the 70-pixel rows below keeps each
        ' whole message visible.
        DataGridViewSynops.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]

        Try
            ' After the clear, the eight added rows are indexes 0 to 7, and the slot order 00 to
            ' 21 here is the same order the stored-report loop uses to pick a row.
            Me.DataGridViewSynops.Rows.Add(8)
            Me.DataGridViewSynops.Rows(0).Cells(1).Value = "00"
            Me.DataGridViewSynops.Rows(1).Cells(1).Value = "03"
            Me.DataGridViewSynops.Rows(2).Cells(1).Value = "06"
            Me.DataGridViewSynops.Rows(3).Cells(1).Value = "09"
            Me.DataGridViewSynops.Rows(4).Cells(1).Value = "12"
            Me.DataGridViewSynops.Rows(5).Cells(1).Value = "15"
            Me.DataGridViewSynops.Rows(6).Cells(1).Value = "18"
            Me.DataGridViewSynops.Rows(7).Cells(1).Value = "21"

            ' Each template starts with ZCZC and a header whose prefix and registry keys alternate
            ' by slot: SM keys for 00, 06, 12 and 18, SI keys for 03, 09, 15 and 21. Day and hour
            ' are then repeated on the AAXX line with a trailing 1, so day 05 at 06 gives AAXX
            ' 05061; slashes fill every group and the text ends with NNNN.
            Me.DataGridViewSynops.Rows(0).Cells(2).Value = "ZCZC" & vbCrLf & "SM" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateTimePicker1.Value, "dd") & "0000 " & vbCrLf & "AAXX " & Format(DateTimePicker1.Value, "dd") & "001" & vbCrLf & stWmocode & " ///// ///// 1//// 2//// 3//// 4//// 5//// 6//// 555 1//// 29///=" & vbCrLf & " NNNN"
            Me.DataGridViewSynops.Rows(1).Cells(2).Value = "ZCZC" & vbCrLf & "SI" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateTimePicker1.Value, "dd") & "0300 " & vbCrLf & "AAXX " & Format(DateTimePicker1.Value, "dd") & "031" & vbCrLf & stWmocode & " ///// ///// 1//// 2//// 3//// 4//// 5//// 333 2//// 555 1//// 29/// 6//// 0//// 1//// 2//// 3//// 5//// 9////=" + vbCrLf + " NNNN"
            Me.DataGridViewSynops.Rows(2).Cells(2).Value = "ZCZC" & vbCrLf & "SM" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateTimePicker1.Value, "dd") & "0600 " & vbCrLf & "AAXX " & Format(DateTimePicker1.Value, "dd") & "061" & vbCrLf & stWmocode & " ///// ///// 1//// 2//// 3//// 4//// 5//// 6//// 333 3//// 5///1 7//// 555 1//// 29///=" + vbCrLf + " NNNN"
            Me.DataGridViewSynops.Rows(3).Cells(2).Value = "ZCZC" & vbCrLf & "SI" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateTimePicker1.Value, "dd") & "0900 " & vbCrLf & "AAXX " & Format(DateTimePicker1.Value, "dd") & "091" & vbCrLf & stWmocode & " ///// ///// 1//// 2//// 3//// 4//// 5//// 555 1//// 29/// 66666 0//// 1//// 2//// 3//// 5//// 9////=" + vbCrLf + " NNNN"
            Me.DataGridViewSynops.Rows(4).Cells(2).Value = "ZCZC" & vbCrLf & "SM" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateTimePicker1.Value, "dd") & "1200 " & vbCrLf & "AAXX " & Format(DateTimePicker1.Value, "dd") & "121" & vbCrLf & stWmocode & " ///// ///// 1//// 2//// 3//// 4//// 5//// 6//// 555 1//// 29///=" + vbCrLf + " NNNN"
            Me.DataGridViewSynops.Rows(5).Cells(2).Value = "ZCZC" & vbCrLf & "SI" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateTimePicker1.Value, "dd") & "1500 " & vbCrLf & "AAXX " & Format(DateTimePicker1.Value, "dd") & "151" & vbCrLf & stWmocode & " ///// ///// 1//// 2//// 3//// 4//// 5//// 333 1//// 555 1//// 29/// 66666 0//// 1//// 2//// 3//// 5//// 9////=" + vbCrLf + " NNNN"
            Me.DataGridViewSynops.Rows(6).Cells(2).Value = "ZCZC" & vbCrLf & "SM" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateTimePicker1.Value, "dd") & "1800 " & vbCrLf & "AAXX " & Format(DateTimePicker1.Value, "dd") & "181" & vbCrLf & stWmocode & " ///// ///// 1//// 2//// 3//// 4//// 5//// 6//// 333 55/// 2//// 555 1//// 29///=" + vbCrLf + " NNNN"
            Me.DataGridViewSynops.Rows(7).Cells(2).Value = "ZCZC" & vbCrLf & "SI" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateTimePicker1.Value, "dd") & "2100 " & vbCrLf & "AAXX " & Format(DateTimePicker1.Value, "dd") & "211" & vbCrLf & stWmocode & " ///// ///// 1//// 2//// 3//// 4//// 5//// 555 1//// 29/// 3//// 4////=" + vbCrLf + " NNNN"

            ' Any failure while building the templates is swallowed, and the database load below
            ' still runs.
            DataGridViewSynops.Rows(0).Height = 70
            DataGridViewSynops.Rows(1).Height = 70
            DataGridViewSynops.Rows(2).Height = 70
            DataGridViewSynops.Rows(3).Height = 70
            DataGridViewSynops.Rows(4).Height = 70
            DataGridViewSynops.Rows(5).Height = 70
            DataGridViewSynops.Rows(6).Height = 70
            DataGridViewSynops.Rows(7).Height = 70

        Catch ex As Exception

        End Try
        Dim Hour_ID As String

        Try
            ' A non-zero return becomes an exception, so the Catch disables saving, logs the error
            ' and shows the message, and the template rows stay as they are.
            If DatabaseLayer.usp_tblReports_Select_Synop_BYDay(tblsynop, stWmocode, Format(DateTimePicker1.Value, "yyyy/MM/dd")) <> 0 Then
                Throw New Exception("usp_tblReports_Select_Synop_BYDay")
            End If

            For i = 0 To tblsynop.Rows.Count - 1

                ' Characters 16 to 17 of the stored ID, 1-based, are taken as the slot hour that
                ' picks the target row.
                Hour_ID = Mid(tblsynop.Rows(i).Item("ReportID").ToString, 16, 2)

                ' A stored report replaces the template in its hour's row and fills ReportID,
                ' which the save handler later uses to choose between insert and update. If two
                ' reports share an hour, the later one in the table wins.
                If Hour_ID = "00" Then
                    DataGridViewSynops.Rows(0).Cells("ReportID").Value = tblSynop.Rows(i).Item("ReportID").ToString
                    Me.DataGridViewSynops.Rows(0).Cells("ReportDateTime").Value = tblsynop.Rows(i).Item("ReportDateTime").ToString
                    Me.DataGridViewSynops.Rows(0).Cells("Synop").Value = tblsynop.Rows(i).Item("Synop").ToString

                ElseIf Hour_ID = "03" Then
                    DataGridViewSynops.Rows(1).Cells("ReportID").Value = tblSynop.Rows(i).Item("ReportID").ToString
                    Me.DataGridViewSynops.Rows(1).Cells("ReportDateTime").Value = tblsynop.Rows(i).Item("ReportDateTime").ToString
                    Me.DataGridViewSynops.Rows(1).Cells("Synop").Value = tblsynop.Rows(i).Item("Synop").ToString
                ElseIf Hour_ID = "06" Then
                    DataGridViewSynops.Rows(2).Cells("ReportID").Value = tblSynop.Rows(i).Item("ReportID").ToString
                    Me.DataGridViewSynops.Rows(2).Cells("ReportDateTime").Value = tblsynop.Rows(i).Item("ReportDateTime").ToString
                    Me.DataGridViewSynops.Rows(2).Cells("Synop").Value = tblsynop.Rows(i).Item("Synop").ToString
                ElseIf Hour_ID = "09" Then
                    DataGridViewSynops.Rows(3).Cells("ReportID").Value = tblSynop.Rows(i).Item("ReportID").ToString
                    Me.DataGridViewSynops.Rows(3).Cells("ReportDateTime").Value = tblsynop.Rows(i).Item("ReportDateTime").ToString
                    Me.DataGridViewSynops.Rows(3).Cells("Synop").Value = tblsynop.Rows(i).Item("Synop").ToString
                ElseIf Hour_ID = "12" Then
                    DataGridViewSynops.Rows(4).Cells("ReportID").Value = tblSynop.Rows(i).Item("ReportID").ToString
                    Me.DataGridViewSynops.Rows(4).Cells("ReportDateTime").Value = tblsynop.Rows(i).Item("ReportDateTime").ToString
                    Me.DataGridViewSynops.Rows(4).Cells("Synop").Value = tblsynop.Rows(i).Item("Synop").ToString
                ElseIf Hour_ID = "15" Then
                    DataGridViewSynops.Rows(5).Cells("ReportID").Value = tblSynop.Rows(i).Item("ReportID").ToString
                    Me.DataGridViewSynops.Rows(5).Cells("ReportDateTime").Value = tblsynop.Rows(i).Item("ReportDateTime").ToString
                    Me.DataGridViewSynops.Rows(5).Cells("Synop").Value = tblsynop.Rows(i).Item("Synop").ToString
                ElseIf Hour_ID = "18" Then
                    DataGridViewSynops.Rows(6).Cells("ReportID").Value = tblSynop.Rows(i).Item("ReportID").ToString
                    Me.DataGridViewSynops.Rows(6).Cells("ReportDateTime").Value = tblsynop.Rows(i).Item("ReportDateTime").ToString
                    Me.DataGridViewSynops.Rows(6).Cells("Synop").Value = tblsynop.Rows(i).Item("Synop").ToString
                ElseIf Hour_ID = "21" Then
                    DataGridViewSynops.Rows(7).Cells("ReportID").Value = tblSynop.Rows(i).Item("ReportID").ToString
                    Me.DataGridViewSynops.Rows(7).Cells("ReportDateTime").Value = tblsynop.Rows(i).Item("ReportDateTime").ToString
                    Me.DataGridViewSynops.Rows(7).Cells("Synop").Value = tblsynop.Rows(i).Item("Synop").ToString
                Else
                    Call WriteLog("error in mid ID")
                End If


            Next

            ' Saving is enabled only after the stored reports load without error, and the Catch
            ' disables it.
            btnSaveChanges.Enabled = True

        Catch ex As Exception
            btnSaveChanges.Enabled = False
            Call WriteLog("error in loading synops: " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Captions are set before the grid is filled; a failure in choosing the language is ignored
    ''' and the grid still loads.
    ''' </summary>
    Private Sub frmEditSomeSynops_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any value other than English, in any letter case, selects the Farsi captions.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception

        End Try
        Call SelectSynopsInDay()

    End Sub
    ''' <summary>
    ''' Takes the captions from the English resource set; if a lookup throws, the remaining captions
    ''' keep their current text.
    ''' </summary>
    Private Sub setToEnglish()
        Try

            Me.Text = My.Resources.RsrcfrmEditSomeSynopsEng.Text
            Button1.Text = My.Resources.RsrcfrmEditSomeSynopsEng.Button1
            Label1.Text = My.Resources.RsrcfrmEditSomeSynopsEng.Label1
            btnSaveChanges.Text = My.Resources.RsrcfrmEditSomeSynopsEng.btnSaveChanges
            btnCancle.Text = My.Resources.RsrcfrmEditSomeSynopsEng.btnCancle
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirrors setToEnglish with the Farsi resource set and the same ignore-on-failure handling.
    ''' </summary>
    Private Sub setToFarsi()
        Try

            Me.Text = My.Resources.RsrcfrmEditSomeSynopsFarsi.Text
            Button1.Text = My.Resources.RsrcfrmEditSomeSynopsFarsi.Button1
            Label1.Text = My.Resources.RsrcfrmEditSomeSynopsFarsi.Label1
            btnSaveChanges.Text = My.Resources.RsrcfrmEditSomeSynopsFarsi.btnSaveChanges
            btnCancle.Text = My.Resources.RsrcfrmEditSomeSynopsFarsi.btnCancle
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid for the date now in DateTimePicker1, replacing any edits that have not been
    ''' saved.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Call SelectSynopsInDay()
    End Sub
End Class
