' Builds skeleton text for meteorological bulletins and stores the edited text through
' DatabaseLayer. Choosing a report-type radio button clears the other radios, picks an hour slot
' in cmbUTC and writes a ZCZC … NNNN template into txtReport from registry settings and the
' station code boxes. The operator completes the text and presses save, which builds a date key
' from the current date plus cmbUTC and tries an insert; when the insert returns 3, it updates the
' row identified by idSimpleEditor instead. After each saved type it arms tmrSendSimpleEditor,
' resets tmrSendSimpleEditorCounter and shows a pending status. Option Compare Text makes the
' string equality and ordering tests below compare as text, not binary.
Option Compare Text
Imports System.Drawing.Image
Imports System.Drawing
Imports System.Data
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System
Imports System.ServiceProcess
Imports System.Xml.Serialization
Imports ShamsiCalendar.MyMath

Imports ShamsiCalendar
Imports GaugePanel
Imports System.ServiceModel
''' <summary>
''' The controls hold the state shared between handlers: cmbUTC carries the hour slot from Load and
''' the radio handlers to btnSave, and txtReport carries the template the operator edits.
''' </summary>
Public Class frmSimpleEditor
   
    Private tblSensors_Main_Ref As DataTable
    ''' <summary>
    ''' Saves txtReport under a key built from the station code, a two-digit type code and strDate.
    ''' The first checked radio in the order METAR, synoptic, half-hourly, SPECI, CLIMAT, buoy,
    ''' min/max picks the branch. If none is checked, nothing is written and no message appears. Any
    ''' exception inside, including a database one, ends in the single message at the catch.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' An empty station code stops the save before anything is read or written; only
            ' exactly empty text is caught, so a code made of spaces passes.
            If txtStationWmocode.Text = "" Then
                MsgBox(GetMsgByCode_Lang("_0544", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            Else
                Dim PERS As String
                ' The stored username is passed to both the insert and the update; an empty
                ' registry value is replaced by a single space.
                If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
                    PERS = " "
                Else
                    PERS = GetRegKey("Software\Lordabex\AWS\Config", "Username")
                End If


                Dim strDate As String
                ' The cmbUTC text is spliced into the custom date pattern, and its digits are
                ' copied as literals after the date. With slot 12, the result is the eight date
                ' digits followed by 1201. The half-hourly branch rebuilds it ending in 30 instead
                ' of 01.
                strDate = Format(Date.Now, "yyyyMMdd" & cmbUTC.SelectedItem & "01")

                If rbMet.Checked = True Then

                    ' Type code 02 marks METAR. The key is station code + type code + strDate, so
                    ' station 12345 at slot 12 gives 1234502 followed by the date digits and 1201.
                    ' idSimpleEditor is not local, so this value stays set after the click.
                    idSimpleEditor = txtStationWmocode.Text & "02" & strDate
                    Dim Res As Integer
                    ' The insert receives strDate, not the composed key; its return value selects
                    ' the message or the follow-up update below.
                    Res = DatabaseLayer.tblMiscellaneous_Insert(strDate, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "METAR")

                    ' Result 2 shows a plain error text. Result 3 leads to an update of the row
                    ' keyed by idSimpleEditor with the same content and flags. Any other value
                    ' shows the type's insert message code.
                    If Res = 2 Then
                        MsgBox("metar error: ")
                    ElseIf Res = 3 Then
                        DatabaseLayer.tblMiscellaneous_Update(idSimpleEditor, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "METAR")
                        MsgBox(GetMsgByCode_Lang("_0020", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Else
                        MsgBox(GetMsgByCode_Lang("_0027", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If

                    ' Every type branch ends with this same block: a 5000 ms interval, timer
                    ' enabled, counter back to 0, orange status text and a log entry with message
                    ' _0016. It runs after result 2 as well, because it sits outside the If on
                    ' Res.
                    tmrSendSimpleEditor.Interval = 5000
                    tmrSendSimpleEditor.Enabled = True

                    tmrSendSimpleEditorCounter = 0
                    lblstatus.ForeColor = Color.Orange
                    lblstatus.Text = GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language"))
                    WriteLog(GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language")))

                ElseIf rbSyn.Checked = True Then

                    ' Type code 01 marks SYNOP; strDate keeps the 01 suffix set above.
                    idSimpleEditor = txtStationWmocode.Text & "01" & strDate
                    Dim Res As Integer
                    Res = DatabaseLayer.tblMiscellaneous_Insert(strDate, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "SYNOP")
                    If Res = 2 Then
                        MsgBox("synop error: ")
                    ElseIf Res = 3 Then
                        DatabaseLayer.tblMiscellaneous_Update(idSimpleEditor, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "SYNOP")
                        MsgBox(GetMsgByCode_Lang("_0019", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Else
                        MsgBox(GetMsgByCode_Lang("_0026", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If


                    tmrSendSimpleEditor.Interval = 5000
                    tmrSendSimpleEditor.Enabled = True

                    tmrSendSimpleEditorCounter = 0
                    lblstatus.ForeColor = Color.Orange
                    lblstatus.Text = GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language"))
                    WriteLog(GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language")))

                ElseIf rbHalf.Checked = True Then


                    ' The half-hourly key ends in 30, so with slot 12 strDate ends in 1230. It
                    ' therefore differs from the hourly METAR key of the same hour both in this
                    ' suffix and in type code 03.
                    strDate = Format(Date.Now, "yyyyMMdd" & cmbUTC.SelectedItem & "30")

                    idSimpleEditor = txtStationWmocode.Text & "03" & strDate
                    Dim Res As Integer
                    Res = DatabaseLayer.tblMiscellaneous_Insert(strDate, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "METARHALFHOUR")

                    If Res = 2 Then
                        MsgBox("metarhalfhour error: ")
                    ElseIf Res = 3 Then
                        DatabaseLayer.tblMiscellaneous_Update(idSimpleEditor, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "METARHALFHOUR")
                        MsgBox(GetMsgByCode_Lang("_0021", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Else
                        MsgBox(GetMsgByCode_Lang("_0028", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If

                    tmrSendSimpleEditor.Interval = 5000
                    tmrSendSimpleEditor.Enabled = True

                    tmrSendSimpleEditorCounter = 0
                    lblstatus.ForeColor = Color.Orange
                    lblstatus.Text = GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language"))
                    WriteLog(GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language")))


                ElseIf rbSpeci.Checked = True Then

                    ' Type code 04 marks SPECI. The key uses the slot in cmbUTC, not the minute
                    ' written in the SPECI text, so two SPECI saves on the same day and slot
                    ' produce the same key.
                    idSimpleEditor = txtStationWmocode.Text & "04" & strDate
                    Dim Res As Integer
                    Res = DatabaseLayer.tblMiscellaneous_Insert(strDate, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "SPECI")

                    If Res = 2 Then
                        MsgBox("speci error: ")
                    ElseIf Res = 3 Then
                        DatabaseLayer.tblMiscellaneous_Update(idSimpleEditor, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "SPECI")
                        MsgBox(GetMsgByCode_Lang("_0022", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Else
                        MsgBox(GetMsgByCode_Lang("_0029", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If


                    tmrSendSimpleEditor.Interval = 5000
                    tmrSendSimpleEditor.Enabled = True

                    tmrSendSimpleEditorCounter = 0
                    lblstatus.ForeColor = Color.Orange
                    lblstatus.Text = GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language"))
                    WriteLog(GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language")))

                ElseIf rbClimat.Checked = True Then


                    ' Type code 06 marks CLIMAT.
                    idSimpleEditor = txtStationWmocode.Text & "06" & strDate
                    Dim Res As Integer
                    Res = DatabaseLayer.tblMiscellaneous_Insert(strDate, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "CLIMAT")
                    If Res = 2 Then
                        MsgBox("climat error: ")
                    ElseIf Res = 3 Then
                        DatabaseLayer.tblMiscellaneous_Update(idSimpleEditor, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "CLIMAT")
                        MsgBox(GetMsgByCode_Lang("_0024", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Else
                        MsgBox(GetMsgByCode_Lang("_0031", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If



                    tmrSendSimpleEditor.Interval = 5000
                    tmrSendSimpleEditor.Enabled = True

                    tmrSendSimpleEditorCounter = 0
                    lblstatus.ForeColor = Color.Orange
                    lblstatus.Text = GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language"))
                    WriteLog(GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language")))

                ElseIf rbBouy.Checked = True Then


                    ' Type code 05 marks the buoy report, stored with the type name spelled BOUY.
                    idSimpleEditor = txtStationWmocode.Text & "05" & strDate
                    Dim Res As Integer
                    Res = DatabaseLayer.tblMiscellaneous_Insert(strDate, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "BOUY")
                    If Res = 2 Then
                        MsgBox("bouy error: ")
                    ElseIf Res = 3 Then
                        DatabaseLayer.tblMiscellaneous_Update(idSimpleEditor, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "BOUY")
                        MsgBox(GetMsgByCode_Lang("_0023", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Else
                        MsgBox(GetMsgByCode_Lang("_0030", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If



                    tmrSendSimpleEditor.Interval = 5000
                    tmrSendSimpleEditor.Enabled = True

                    tmrSendSimpleEditorCounter = 0
                    lblstatus.ForeColor = Color.Orange
                    lblstatus.Text = GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language"))
                    WriteLog(GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language")))

                ElseIf rbMinMax.Checked = True Then

                    ' Type code 07 marks MINMAX; strDate comes from cmbUTC, not from the 05 or 12
                    ' hour written into the min/max header.
                    idSimpleEditor = txtStationWmocode.Text & "07" & strDate
                    Dim Res As Integer
                    Res = DatabaseLayer.tblMiscellaneous_Insert(strDate, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "MINMAX")
                    If Res = 2 Then
                        MsgBox("minmax error: ")
                    ElseIf Res = 3 Then
                        DatabaseLayer.tblMiscellaneous_Update(idSimpleEditor, txtStationWmocode.Text, txtReport.Text, Date.Now, True, False, PERS, "MINMAX")
                        MsgBox(GetMsgByCode_Lang("_0025", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    Else
                        MsgBox(GetMsgByCode_Lang("_0032", getRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
                    End If


                    tmrSendSimpleEditor.Interval = 5000
                    tmrSendSimpleEditor.Enabled = True

                    tmrSendSimpleEditorCounter = 0
                    lblstatus.ForeColor = Color.Orange
                    lblstatus.Text = GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language"))
                    WriteLog(GetMsgByCode_Lang("_0016", getRegKey("Software\Lordabex\AWS\Config", "language")))
                End If

            End If
        Catch ex As Exception
            ' The message is a fixed prefix string followed by the exception text; nothing is
            ' retried.
            MsgBox("گزارش ذخیره نشد" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the synoptic template. Slots 00, 06, 12 and 18 get an SM header, and slots 03, 09, 15
    ''' and 21 get an SI header. Any other value in cmbUTC, such as 13 set by Load, makes the
    ''' handler pick a slot from the clock first.
    ''' </summary>
    Private Sub rbSyn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSyn.CheckedChanged
        If rbSyn.Checked = True Then
            ' Unchecking the others raises their CheckedChanged handlers, which return at once
            ' because each acts only when its own button becomes checked.
            rbMet.Checked = False
            rbHalf.Checked = False
            rbClimat.Checked = False
            rbBouy.Checked = False
            rbSpeci.Checked = False
            rbMinMax.Checked = False
            Dim ICAO As String
            Try
                ' The ICAO code is read from the registry and trimmed. An empty value only warns,
                ' and the empty code still goes into the header. An exception while reading or
                ' trimming warns and substitutes the literal default.
                ICAO = (GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")).Trim()
                If ICAO = "" Then
                    MsgBox("fill province icocode ")
                End If

            Catch ex As Exception
                MsgBox("fill province icocode ")
                ICAO = "OIII"
            End Try
            ' For slot 06 on day 9, the text is the header SM + SM1 + SM2 + space + ICAO + space +
            ' 090600, then AAXX 09061, then the trimmed station code followed by =, then NNNN.
            If cmbUTC.SelectedItem = "00" Or cmbUTC.SelectedItem = "06" Or cmbUTC.SelectedItem = "12" Or cmbUTC.SelectedItem = "18" Then
                txtReport.Text = "ZCZC" & vbCrLf & "SM" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2") & " " & ICAO & " " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "00" & vbCrLf & "AAXX " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "1" & vbCrLf & Trim(txtStationWmocode.Text) & "=" & vbCrLf & "NNNN"
            ElseIf cmbUTC.SelectedItem = "03" Or cmbUTC.SelectedItem = "09" Or cmbUTC.SelectedItem = "15" Or cmbUTC.SelectedItem = "21" Then
                txtReport.Text = "ZCZC" & vbCrLf & "SI" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2") & " " & ICAO & " " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "00" & vbCrLf & "AAXX " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "1" & vbCrLf & Trim(txtStationWmocode.Text) & "=" & vbCrLf & "NNNN"
            Else
                ' Formatting to HH:mm and assigning the result back to a Date keeps only the time
                ' of day. The comparisons below then convert strings such as 1:32 to times and
                ' compare them as times. At 14:40 the slot is 15; at 22:10 it is 00.
                Dim myTime As Date = DateAndTime.Now
                myTime = Format(myTime, "HH:mm")
                ' The current time is mapped to a 3-hourly slot. Every minute of the day matches
                ' exactly one branch.
                If myTime >= "00:00" And myTime < "1:32" Then
                    cmbUTC.Text = "00"
                ElseIf myTime >= "01:32" And myTime < "4:32" Then
                    cmbUTC.Text = "03"
                ElseIf myTime >= "04:32" And myTime < "7:32" Then
                    cmbUTC.Text = "06"
                ElseIf myTime >= "07:32" And myTime < "10:32" Then
                    cmbUTC.Text = "09"
                ElseIf myTime >= "10:32" And myTime < "13:32" Then
                    cmbUTC.Text = "12"
                ElseIf myTime >= "13:32" And myTime < "16:32" Then
                    cmbUTC.Text = "15"
                ElseIf myTime >= "16:32" And myTime < "19:32" Then
                    cmbUTC.Text = "18"
                ElseIf myTime >= "19:32" And myTime < "21:32" Then
                    ' This slot spans 19:32–21:31. From 21:32 on, the time maps to the coming "00".
                    cmbUTC.Text = "21"
                ElseIf myTime >= "21:32" And myTime <= "23:59" Then
                    cmbUTC.Text = "00"
                End If

                ' Setting cmbUTC.Text selects the matching list item, so these tests see the slot
                ' just chosen and apply the same SM/SI split as above.
                If cmbUTC.SelectedItem = "00" Or cmbUTC.SelectedItem = "06" Or cmbUTC.SelectedItem = "12" Or cmbUTC.SelectedItem = "18" Then
                    txtReport.Text = "ZCZC" & vbCrLf & "SM" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2") & " " & ICAO & " " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "00" & vbCrLf & "AAXX " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "1" & vbCrLf & Trim(txtStationWmocode.Text) & "=" & vbCrLf & "NNNN"
                ElseIf cmbUTC.SelectedItem = "03" Or cmbUTC.SelectedItem = "09" Or cmbUTC.SelectedItem = "15" Or cmbUTC.SelectedItem = "21" Then
                    txtReport.Text = "ZCZC" & vbCrLf & "SI" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2") & " " & ICAO & " " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "00" & vbCrLf & "AAXX " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "1" & vbCrLf & Trim(txtStationWmocode.Text) & "=" & vbCrLf & "NNNN"
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills the METAR template with the slot rounded from the clock. The header takes the day, the
    ''' slot and 00, while the METAR line takes the station ICAO box and the actual day, hour and
    ''' minute. The server ICAO code is used untrimmed and without the default that the synoptic
    ''' handler applies.
    ''' </summary>
    Private Sub rbMet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMet.CheckedChanged
        If rbMet.Checked = True Then

            rbSyn.Checked = False
            rbHalf.Checked = False
            rbClimat.Checked = False
            rbBouy.Checked = False
            rbSpeci.Checked = False
            rbMinMax.Checked = False

            ' MDL_Main.MyMath.round, called with a MidpointRounding argument, rounds the current
            ' hour plus the minutes as a fraction of an hour to a whole hour. Mod 24 turns a
            ' result of 24 into 0, and the value is formatted as two digits such as 00 or 07. Load
            ' and the half-hourly, SPECI, min/max and CLIMAT handlers use the same expression.
            cmbUTC.SelectedItem = Format((CInt(MDL_Main.MyMath.round(DateAndTime.Now.TimeOfDay.Hours + (DateAndTime.Now.Minute / 60), 0, CType(2, MidpointRounding))) Mod 24), "00")

            If cmbUTC.SelectedItem = "00" Then

                ' At hour 00, the METAR time group uses the current day, hour and minutes. This
                ' branch reads the SA1/SA2 keys.
                txtReport.Text = "ZCZC" & vbCrLf & "SA" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "00" & vbCrLf & "METAR " & Trim(txtStationIcaoCode.Text) & " " & Format(DateAndTime.Now.Day, "00") & Format(DateAndTime.Now.Hour, "00") & Format(DateAndTime.Now.Minute, "00") & "Z" & "=" & vbCrLf & "NNNN"
            Else
                ' Otherwise the current hour is used. At 14:40 on day 9, the group is "091440Z".
                ' This branch also reads the SA1/SA2 keys.
                txtReport.Text = "ZCZC" & vbCrLf & "SA" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "00" & vbCrLf & "METAR " & Trim(txtStationIcaoCode.Text) & " " & Format(DateAndTime.Now.Day, "00") & Format(DateAndTime.Now.Hour, "00") & Format(DateAndTime.Now.Minute, "00") & "Z" & "=" & vbCrLf & "NNNN"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills the half-hourly METAR template; the slot is rounded from the clock in the same way as
    ''' for METAR.
    ''' </summary>
    Private Sub rbHalf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHalf.CheckedChanged
        If rbHalf.Checked = True Then

            rbMet.Checked = False
            rbSyn.Checked = False
            rbClimat.Checked = False
            rbBouy.Checked = False
            rbSpeci.Checked = False
            rbMinMax.Checked = False

            cmbUTC.SelectedItem = Format((CInt(MDL_Main.MyMath.round(DateAndTime.Now.TimeOfDay.Hours + (DateAndTime.Now.Minute / 60), 0, CType(2, MidpointRounding))) Mod 24), "00")

            ' The half-hourly header uses the selected hour and the METAR group the current hour.
            ' The header ends in "30", while the METAR group carries the current minutes.
            txtReport.Text = "ZCZC" & vbCrLf & "SA" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateAndTime.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "30" & vbCrLf & "METAR " & Trim(txtStationIcaoCode.Text) & " " & Format(DateAndTime.Now.Day, "00") & Format(DateAndTime.Now.Hour, "00") & Format(DateAndTime.Now.Minute, "00") & "Z" & "=" & vbCrLf & "NNNN"

        End If
    End Sub

    ''' <summary>
    ''' Fills the SPECI template. Both the header group and the SPECI group use the actual day, hour
    ''' and minute, so cmbUTC is set here only for the key that btnSave builds. At 14:40 on day 9,
    ''' both groups read 091440, and the second is followed by Z and a space.
    ''' </summary>
    Private Sub rbSpeci_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSpeci.CheckedChanged
        If rbSpeci.Checked = True Then

            rbMet.Checked = False
            rbHalf.Checked = False
            rbClimat.Checked = False
            rbBouy.Checked = False
            rbSyn.Checked = False
            rbMinMax.Checked = False

            cmbUTC.SelectedItem = Format((CInt(MDL_Main.MyMath.round(DateAndTime.Now.TimeOfDay.Hours + (DateAndTime.Now.Minute / 60), 0, CType(2, MidpointRounding))) Mod 24), "00")

            txtReport.Text = "ZCZC" & vbCrLf & "SP" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateAndTime.Now.Day, "00") & Format(DateAndTime.Now.Hour, "00") & Format(DateAndTime.Now.Minute, "00") & vbCrLf & "SPECI " & Trim(txtStationIcaoCode.Text) & " " & Format(DateAndTime.Now.Day, "00") & Format(DateAndTime.Now.Hour, "00") & Format(DateAndTime.Now.Minute, "00") & "Z " & "=" & vbCrLf & "NNNN"

        End If
    End Sub

    ''' <summary>
    ''' Fills the min/max template with a fixed MMIR43 heading and the WMO station code as the first
    ''' word of the body.
    ''' </summary>
    Private Sub rbMinMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMinMax.CheckedChanged
        If rbMinMax.Checked = True Then

            rbMet.Checked = False
            rbHalf.Checked = False
            rbClimat.Checked = False
            rbBouy.Checked = False
            rbSpeci.Checked = False
            rbSyn.Checked = False
            cmbUTC.SelectedItem = Format((CInt(MDL_Main.MyMath.round(DateAndTime.Now.TimeOfDay.Hours + (DateAndTime.Now.Minute / 60), 0, CType(2, MidpointRounding))) Mod 24), "00")
            Dim hour As String
            ' The slot string is compared with the numbers 0 and 9, so it is converted to a
            ' number. Slots 00 through 09 give header hour 05, and 10 through 23 give 12. At
            ' 07:10, for example, the slot is 07 and the header group is the day, then 05, then
            ' 00.
            If cmbUTC.SelectedItem >= 0 And cmbUTC.SelectedItem <= 9 Then
                hour = "05"
            Else
                hour = "12"
            End If

            txtReport.Text = "ZCZC" & vbCrLf & "MMIR43 " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(DateAndTime.Now.Day, "00") & hour & "00" & vbCrLf & txtStationWmocode.Text & " " & "=" & vbCrLf & "NNNN"


        End If
    End Sub

   
    ''' <summary>
    ''' Fills the CLIMAT template: a CS header from the CS1 and CS2 keys with day, slot and 00, and
    ''' a body of just CLIMAT and =.
    ''' </summary>
    Private Sub rbClimat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbClimat.CheckedChanged
        If rbClimat.Checked = True Then
            rbMet.Checked = False
            rbHalf.Checked = False
            rbSyn.Checked = False
            rbBouy.Checked = False
            rbSpeci.Checked = False
            rbMinMax.Checked = False

            cmbUTC.SelectedItem = Format((CInt(MDL_Main.MyMath.round(DateAndTime.Now.TimeOfDay.Hours + (DateAndTime.Now.Minute / 60), 0, CType(2, MidpointRounding))) Mod 24), "00")

            txtReport.Text = "ZCZC" & vbCrLf & "CS" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS2") & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(Date.Now.Day, "00") & cmbUTC.SelectedItem.ToString & "00" & vbCrLf & "CLIMAT " & "=" & vbCrLf & "NNNN"

        End If
    End Sub

    ''' <summary>
    ''' Fills the buoy template with a fixed SSVF46 heading and a ZZYY body line. The slot is chosen
    ''' only from the clock, so the value cmbUTC held before is replaced.
    ''' </summary>
    Private Sub rbBouy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBouy.CheckedChanged
        If rbBouy.Checked = True Then
            rbMet.Checked = False
            rbHalf.Checked = False
            rbClimat.Checked = False
            rbSyn.Checked = False
            rbSpeci.Checked = False
            rbMinMax.Checked = False


            ' This uses the same slot mapping as the synoptic fallback.
            Dim myTime As Date = DateAndTime.Now
            myTime = Format(myTime, "HH:mm")
            If myTime >= "00:00" And myTime < "1:32" Then
                cmbUTC.Text = "00"
            ElseIf myTime >= "01:32" And myTime < "4:32" Then
                cmbUTC.Text = "03"
            ElseIf myTime >= "04:32" And myTime < "7:32" Then
                cmbUTC.Text = "06"
            ElseIf myTime >= "07:32" And myTime < "10:32" Then
                cmbUTC.Text = "09"
            ElseIf myTime >= "10:32" And myTime < "13:32" Then
                cmbUTC.Text = "12"
            ElseIf myTime >= "13:32" And myTime < "16:32" Then
                cmbUTC.Text = "15"
            ElseIf myTime >= "16:32" And myTime < "19:32" Then
                cmbUTC.Text = "18"
            ElseIf myTime >= "19:32" And myTime < "21:32" Then
                cmbUTC.Text = "21"
            ElseIf myTime >= "21:32" And myTime <= "23:59" Then
                cmbUTC.Text = "00"
            End If

            ' This line mixes + and &. Every operand is a string, so + also concatenates, and
            ' SelectedItem reads back the slot just set through Text.
            txtReport.Text = "ZCZC" + vbCrLf + "SSVF46 " + GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") + " " + Format(DateAndTime.Now.Day, "00") + cmbUTC.SelectedItem.ToString + "00" + vbCrLf & "ZZYY " & "=" + vbCrLf + "NNNN"

        End If
    End Sub

   

    ''' <summary>
    ''' Lets only digits and Backspace through. Asc(0) and Asc(9) turn the numbers into the strings
    ''' 0 and 9 and take their character codes, so the test is a range check from 0 to 9.
    ''' </summary>
    Private Sub txtStationWmocode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStationWmocode.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
        Else
            ' The character of any other key is overwritten before the text box handles it.
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Accepts letters, Backspace and DEL in the station ICAO box, and drops digits and
    ''' punctuation. InStr returns the letter's position, and Or treats any nonzero position as
    ''' true.
    ''' </summary>
    Private Sub txtStationIcaoCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStationIcaoCode.KeyPress
        Dim strLW As String
        strLW = "abcdefghijklmnopqrstuvwxyz"
        ' Letters pass in either case and are shown upper-case because of CharacterCasing.Upper.
        ' ChrW(127) is the DEL character, so a period is not accepted.
        If InStr(strLW, LCase(e.KeyChar)) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Then
        Else
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets the captions from the registry language and preselects the rounded current hour in
    ''' cmbUTC. Only English, compared as text, selects English captions, and any other value leads
    ''' to Farsi. An error while reading leaves the designer captions.
    ''' </summary>
    Private Sub frmSimpleEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If getRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then setToEnglish() Else setToFarsi()
        Catch ex As Exception
        End Try

        ' The preselected hour can be any value from 00 to 23, which is why the synoptic handler
        ' falls back to the clock for slots that are not synoptic hours.
        cmbUTC.SelectedItem = Format((CInt(MDL_Main.MyMath.round(DateAndTime.Now.TimeOfDay.Hours + (DateAndTime.Now.Minute / 60), 0, CType(2, MidpointRounding))) Mod 24), "00")
    End Sub


    ''' <summary>
    ''' Copies each caption from the English resource set. An exception stops the copying at that
    ''' point and is ignored, so captions set before it are English and the rest keep their previous
    ''' text.
    ''' </summary>
    Private Sub setToEnglish()
        Try

            btnSave.Text = My.Resources.RsrcfrmSimpleEditorEng.btnSave
            Label1.Text = My.Resources.RsrcfrmSimpleEditorEng.Label1
            lblSynop.Text = My.Resources.RsrcfrmSimpleEditorEng.lblSynop
            lblWMO_Code.Text = My.Resources.RsrcfrmSimpleEditorEng.lblWMO_Code
            rbBouy.Text = My.Resources.RsrcfrmSimpleEditorEng.rbBouy
            rbClimat.Text = My.Resources.RsrcfrmSimpleEditorEng.rbclimat
            rbHalf.Text = My.Resources.RsrcfrmSimpleEditorEng.rbHalf
            rbMet.Text = My.Resources.RsrcfrmSimpleEditorEng.rbmet
            rbMinMax.Text = My.Resources.RsrcfrmSimpleEditorEng.rbMinMax
            rbSpeci.Text = My.Resources.RsrcfrmSimpleEditorEng.rbSpeci
            rbSyn.Text = My.Resources.RsrcfrmSimpleEditorEng.rbSyn
            Me.Text = My.Resources.RsrcfrmSimpleEditorEng.text
            Button1.Text = My.Resources.RsrcfrmSimpleEditorEng.button1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like setToEnglish with the Farsi resource set, and updates only part of the captions
    ''' in the same way when an exception occurs.
    ''' </summary>
    Private Sub setToFarsi()

        Try
            btnSave.Text = My.Resources.RsrcfrmSimpleEditorfarsi.btnSave
            Label1.Text = My.Resources.RsrcfrmSimpleEditorfarsi.Label1
            lblSynop.Text = My.Resources.RsrcfrmSimpleEditorfarsi.lblSynop
            lblWMO_Code.Text = My.Resources.RsrcfrmSimpleEditorfarsi.lblWMO_Code
            rbBouy.Text = My.Resources.RsrcfrmSimpleEditorfarsi.rbBouy
            rbClimat.Text = My.Resources.RsrcfrmSimpleEditorfarsi.rbclimat
            rbHalf.Text = My.Resources.RsrcfrmSimpleEditorfarsi.rbHalf
            rbMet.Text = My.Resources.RsrcfrmSimpleEditorfarsi.rbmet
            rbMinMax.Text = My.Resources.RsrcfrmSimpleEditorfarsi.rbMinMax
            rbSpeci.Text = My.Resources.RsrcfrmSimpleEditorfarsi.rbSpeci
            rbSyn.Text = My.Resources.RsrcfrmSimpleEditorfarsi.rbSyn
            Me.Text = My.Resources.RsrcfrmSimpleEditorfarsi.text
            Button1.Text = My.Resources.RsrcfrmSimpleEditorfarsi.button1
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without saving.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub txtStationIcaoCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStationIcaoCode.TextChanged

    End Sub
End Class
