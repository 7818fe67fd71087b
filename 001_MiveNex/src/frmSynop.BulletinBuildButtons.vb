Option Compare Text

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While either flag is set, alltextchanges does nothing. loop_01 and loop_02 count its runs
    ''' for the log written at load.
    ''' </summary>
    Private _clearing, _updating As Boolean
    Private loop_01, loop_02 As Integer
    Private _dialog As New SaveFileDialog

    ''' <summary>
    ''' The picked clock time selects the nearest 3-hourly SYNOP term, as FillSynopText does: for
    ''' example 14:10 gives "15", 01:31 gives "00", and from 21:32 on it is the coming "00".
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        Try
            Dim m As Integer = DateTimePicker2.Value.Hour * 60 + DateTimePicker2.Value.Minute
            comboTime.Text = Format(If(m > 21 * 60 + 31, 0, ((m + 88) \ 180) * 3), "00")
        Catch ex As Exception
            WriteLog("DateTimePicker2_ValueChanged: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Derives the pressure tendency a and the change ppp from the station pressure and the
    ''' pressures 1, 2 and 3 hours before, by the same rules as the report (cSYNOP_IR._set5appp).
    ''' An empty current or 3-hour pressure leaves both boxes as they are.
    ''' </summary>
    Private Sub txtPressure3h_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPressure3h.TextChanged, txtPressure2h.TextChanged, txtPressure1h.TextChanged
        Try
            If txtAirPressure.Text.Trim = "" Or txtPressure3h.Text.Trim = "" Then Exit Sub
            Dim syn As New cSYNOP_IR
            If txtPressure1h.Text.Trim <> "" Then syn.AirPressure_1h = Val(txtPressure1h.Text)
            If txtPressure2h.Text.Trim <> "" Then syn.AirPressure_2h = Val(txtPressure2h.Text)
            syn.AirPressure_3h = Val(txtPressure3h.Text)
            syn.AirPressure = Val(txtAirPressure.Text)
            txtPressureChange.Text = syn._5appp._a.Value
            txtPressureChangeValue.Text = Format(Math.Abs(Val(txtAirPressure.Text) - Val(txtPressure3h.Text)), "0.0")
        Catch ex As Exception
            WriteLog("txtPressure3h_TextChanged: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cloud genus C (WMO code table 0500) of an entry of the CL (level 1), CM (2) and CH (3)
    ''' lists; "-" and an unknown entry give "".
    ''' </summary>
    Public Function _extractedCloud(ByVal listIndex As Integer, ByVal level As Integer) As String
        Dim CL() As String = {"", "8", "8", "9", "6", "6", "7", "7", "8", "9", "/"}
        Dim CM() As String = {"", "4", "4", "5", "3", "3", "3", "3", "3", "3", "3", "3", "/"}
        Dim CH() As String = {"", "0", "0", "0", "0", "2", "2", "2", "2", "1", "/"}
        Dim table() As String = Choose(level, CL, CM, CH)
        If listIndex < 0 OrElse listIndex >= table.Length Then Return ""
        Return table(listIndex)
    End Function

    ''' <summary>
    ''' Adds one layer as the next 8NsChshs group of section 3 (at most four). A layer goes in when
    ''' its amount reaches the current minimum (1, then 3, then 5 oktas) or it is cumulonimbus; each
    ''' group taken raises the minimum. An empty amount, no cloud type or a missing height skips it.
    ''' </summary>
    Public Sub _fillCloud(ByRef cloudNo As Integer, ByVal amountText As String, ByVal code As String, ByVal heightText As String, ByRef amount As Integer, ByVal listIndex As Integer)
        Try
            If cloudNo > 4 OrElse amountText.Trim = "" OrElse listIndex <= 0 OrElse code = "" OrElse heightText.Trim = "" Then Exit Sub
            Dim Ns As Integer = IIf(amountText = "TR", 1, Val(amountText))
            If Ns < amount AndAlso code <> "9" Then Exit Sub
            Dim group As ISYNOP_IR.cSECTION3.c8NsChshs = Choose(cloudNo, mysyn._8NsChshs_1, mysyn._8NsChshs_2, mysyn._8NsChshs_3, mysyn._8NsChshs_4)
            ' AutoFill codes the height in metres as hshs itself.
            group.AutoFill(Ns, code, heightText)
            cloudNo += 1
            amount = Choose(cloudNo, 1, 3, 5, 9, 9)
        Catch ex As Exception
            WriteLog("_fillCloud: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Encodes the SYNOP just stored as BUFR (from the same form values) and stores it as a
    ''' SYNOP_BUFR report under the text report's id.
    ''' </summary>
    Public Sub bufrsyn()
        Try
            Dim bufr As New MDL_BUFR_CODES.CLS_SYNOP_BUFR(IIf(radio3.Checked, MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_3, MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4))
            _assign_bufr_parameters_synop(bufr)
            Dim synid As String = Mid(idsyn, Len(CStr(stWmocode)) + 3)
            Dim uid As String = GetRegKey("Software\Lordabex\AWS\Config", "Username")
            If uid = "" Then uid = " "
            DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
            Dim StationID As Integer = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString
            Dim mainReport As Boolean = (CInt(mysyn.Time) Mod 6 = 0)
            Dim ff As Integer = DatabaseLayer.tblReports_Insert_Bufr(stWmocode, synid, "SYNOP_BUFR", StationID, _
                        bufr.ToFullReport(stIKoCode, mainReport, 1), Date.Now, chbxSending.Checked, False, uid, False, "NO Error")
            If ff = 3 Then
                DatabaseLayer.tblReports_Update_BUFR(stWmocode, synid, "SYNOP_BUFR", StationID, _
                        bufr.ToFullReport(stIKoCode, mainReport, 1), Date.Now, chbxSending.Checked, False, uid, False, "NO Error")
            End If
        Catch ex As Exception
            WriteLog(" buffer synop: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the bulletin from the form: the checks the form holds first, then mysyn filled as for
    ''' BUFR, under the SM (main hours) or SI header with the correction suffix.
    ''' </summary>
    Private Sub btnSynop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynop.Click
        If Not _chk_phenomena_and_visibility() OrElse Not _check_clouds_amounts() OrElse Not _check_clouds(True) OrElse Not _chk_qc() Then Exit Sub
        Try
            mysyn = New cSYNOP_IR
            _assign_bufr_parameters_synop(New MDL_BUFR_CODES.CLS_SYNOP_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4))
            Dim sl As String() = mysyn.GenerateReport().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim tt As String = IIf(CInt(mysyn.Time) Mod 6 = 0, "SM" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2"), "SI" & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1") & GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2"))
            Dim dt As Date = IIf(Now.Hour = 23 And CInt(mysyn.Time) = 0, Now.AddDays(1), Now)
            txtSynop.Text = "ZCZC" & vbCrLf & tt & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(dt.Day, "00") & Format(CInt(mysyn.Time), "00") & "00" & IIf(chkCOR.Checked, Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "") & vbCrLf & sl(0) & " " & sl(1) & vbCrLf & String.Join(" ", sl.Skip(2).ToArray()) & "=" & vbCrLf & "NNNN"
        Catch ex As Exception
            WriteLog("btnSynop_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        _clearing = True
        _clear_texts(Me)
        _clearing = False
    End Sub

    Private Sub _clear_texts(ByVal ctrl As Control)
        For Each c As Control In ctrl.Controls
            If TypeOf c Is TextBox Then
                c.Text = ""
                c.Tag = ""
            ElseIf TypeOf c Is ComboBox AndAlso DirectCast(c, ComboBox).Items.Count > 0 Then
                DirectCast(c, ComboBox).SelectedIndex = 0
            Else
                _clear_texts(c)
            End If
        Next
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try
            FillSynopText()
        Catch ex As Exception
            WriteLog("btnRefresh_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub btnMohasebati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMohasebati.Click
        frmMohasebati.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim f As New frmLastPhenomena
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Any entered value that a derived field depends on recomputes the derived fields.
    ''' </summary>
    Private Sub _inputs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDewPoint.TextChanged, txtAirTemperature.TextChanged, txtAirPressure.TextChanged, txtTemp12h.TextChanged, txtRelativeHumidity.TextChanged, txtWetTemperature.TextChanged, txtSP.TextChanged, txtReadPressure.TextChanged, txtAssignetTemp.TextChanged, txtQFF.TextChanged, txtQNH.TextChanged, txtAg.TextChanged, txtHeightOf850.TextChanged
        alltextchanges()
    End Sub

    Private Sub chkCoastal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCoastal.CheckedChanged
        If chkCoastal.Checked Then frmCoastal.ShowDialog()
    End Sub
    ''' <summary>
    ''' The help buttons beside iR, ix, h and E (and a double click in those boxes) open the code
    ''' table of the field, which writes the picked code back into it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, txtIR.DoubleClick
        Dim f As New frmIR
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, txtIx.DoubleClick
        Dim f As New frmIX
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New frmKafeAbr
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click, txtGroundStatus.DoubleClick
        Dim f As New frmZamin
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub txtPresentWeather_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPresentWeather.DoubleClick
        Button4_Click(Nothing, Nothing)
    End Sub
End Class
