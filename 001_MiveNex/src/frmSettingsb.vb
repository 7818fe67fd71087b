' Loads one buoy's configuration from the registry, lets the user edit it, and writes it back on
' Save. Load sets the caption language, registers input rules for the text boxes with
' CLS_Event_Manager, and then fills the controls, including a list of depth entries. Save stores
' the list as pipe-terminated text, rejects a cable pressure that has no cable length, writes
' every field, and builds the number shown on frmBuoyptr from the stored values. The drifting
' check box and the code box are kept in step: a code whose last three digits are 500 or more
' means drifting. Option Compare Text makes the = and <> string tests here ignore case.
Option Compare Text

''' <summary>
''' Settings window for one buoy. Every value is read from and written to the registry key
''' Software\Lordabex\AWS\Config.
''' </summary>
Public Class frmSettingsb
    ''' <summary>
    ''' Gives each edit box its input rule through CLS_Event_Manager. Load calls this after the
    ''' captions are set and before any registry value is put into the boxes.
    ''' </summary>
    Private Sub _reg_inputs()
        CLS_Event_Manager.Register_Text_Input(Me.txtCode, 3, 0, 0, 999, False, False, "", "")

        ' The latitude boxes allow 0 to 89 degrees and the longitude boxes 0 to 179, with 0 to 59
        ' for the two minute-and-second boxes of each. The two degree boxes are registered with
        ' widths 2 and 3.
        CLS_Event_Manager.Register_Text_Input(Me.txtLatD, 2, 0, 0, 89, False, False, "", "")
        CLS_Event_Manager.Register_Text_Input(Me.txtLatMM, 2, 0, 0, 59, False, False, "", "")
        CLS_Event_Manager.Register_Text_Input(Me.txtLatSS, 2, 0, 0, 59, False, False, "", "")

        CLS_Event_Manager.Register_Text_Input(Me.txtLongD, 3, 0, 0, 179, False, False, "", "")
        CLS_Event_Manager.Register_Text_Input(Me.txtLongMM, 2, 0, 0, 59, False, False, "", "")
        CLS_Event_Manager.Register_Text_Input(Me.txtLongSS, 2, 0, 0, 59, False, False, "", "")

        CLS_Event_Manager.Register_Text_Input(Me.txtWSUnit, 1, 0, 0, 1, False, False, "", "'3','4'")
        CLS_Event_Manager.Register_Text_Input(Me.txtMogheyat, 1, 0, 1, 1, False, False, "", "'1','3','5','7'")

        CLS_Event_Manager.Register_Text_Input(Me.txtShoori, 1, 0, 0, 3, False, False, "", "")
        CLS_Event_Manager.Register_Text_Input(Me.txtHazf, 1, 0, 0, 2, False, False, "", "'6'")
        CLS_Event_Manager.Register_Text_Input(Me.txtJaryanTime, 1, 0, 1, 9, False, False, "", "")

        ' The cable length, wind gauge height, KableMahari and cable pressure boxes are the only
        ' ones registered with a nonzero third argument and a maximum ending in .9.
        CLS_Event_Manager.Register_Text_Input(Me.txtCableLen, 4, 1, 0, 9999.9, False, False, "", "")
        CLS_Event_Manager.Register_Text_Input(Me.txtWindGaugeHeight, 3, 1, 0, 999.9, False, False, "", "'///'")

        CLS_Event_Manager.Register_Text_Input(Me.txtBadNama, 1, 0, 0, 2, False, False, "", "'/'")
        CLS_Event_Manager.Register_Text_Input(Me.txtBtBt, 2, 0, 0, 26, False, False, "", "'//'")
        CLS_Event_Manager.Register_Text_Input(Me.txtxtxt, 1, 0, 0, 5, False, False, "", "'/'")
        CLS_Event_Manager.Register_Text_Input(Me.txtKableMahari, 3, 1, 0, 999.9, False, False, "", "")

        CLS_Event_Manager.Register_Text_Input(Me.txtCablePressure, 4, 1, 0, 9999.9, False, False, "", "")
        ' The maximum here is a Long literal, beyond the Int32 range, to match the 12-digit width.
        CLS_Event_Manager.Register_Text_Input(Me.txtEngineering, 12, 0, 0, 999999999999, False, False, "", "")

    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab keystroke, so focus moves to the next control. Escape closes the
    ''' form without writing anything.
    ''' </summary>
    Private Sub frmAn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send("{Tab}")
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If reading the language throws, neither caption set runs and the designer texts stay.
        ' Any value other than "English", in any letter case, selects Farsi.
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        Call _reg_inputs()

        Try
            Try
                Me.ListView1.Items.Clear()
            Catch ex As Exception

            End Try
            ' Save writes each entry followed by "|", so the last split element is empty and
            ' skipped. For example, "10|20|" gives {"10","20",""}, which becomes two rows.
            Dim str() As String = Split(GetRegKey("Software\Lordabex\AWS\Config", "omgh"), "|")
            For i As Integer = 0 To str.Count - 1
                If str(i).ToString <> "" Then
                    Me.ListView1.Items.Add(New ListViewItem(New String() {str(i).ToString}))
                End If
            Next
        Catch ex As Exception

        End Try
        Try
            ' Only the text "True" checks the box, in any letter case under Option Compare Text.
            Me.chkDrifting.Checked = (GetRegKey("Software\Lordabex\AWS\Config", "Drifting") = "True")
            ' Coordinates are stored as D.MM.SS. For example, "51.23.5" fills 51, 23 and 5, and a
            ' value with fewer parts leaves the remaining boxes as they were.
            Dim LongValues() As String = GetRegKey("Software\Lordabex\AWS\Config", "Long").Split(".")
            If LongValues.Length > 0 Then
                txtLongD.Text = LongValues(0)
            End If
            If LongValues.Length > 1 Then
                txtLongMM.Text = LongValues(1)
            End If
            If LongValues.Length > 2 Then
                txtLongSS.Text = LongValues(2)
            End If

            Dim LatValues() As String = GetRegKey("Software\Lordabex\AWS\Config", "Lat").Split(".")
            If LatValues.Length > 0 Then
                txtLatD.Text = LatValues(0)
            End If
            If LatValues.Length > 1 Then
                txtLatMM.Text = LatValues(1)
            End If
            If LatValues.Length > 2 Then
                txtLatSS.Text = LatValues(2)
            End If


            Me.txtBoyeName.Text = (GetRegKey("Software\Lordabex\AWS\Config", "BoyeName"))
            ' Only a few reads have their own Try with a default. Any other read that throws jumps
            ' to the outer Catch, which leaves every later field unfilled.
            Try
                Me.txtA1bw.Text = (GetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw"))
            Catch ex As Exception
                Me.txtA1bw.Text = "//"
            End Try
            Me.txtCode.Text = (GetRegKey("Software\Lordabex\AWS\Config", "BoyeNum"))
            Try
                Me.txtWSUnit.Text = (GetRegKey("Software\Lordabex\AWS\Config", "WSUnit"))
            Catch ex As Exception
                Me.txtWSUnit.Text = "1"
            End Try

            Me.txtMogheyat.Text = (GetRegKey("Software\Lordabex\AWS\Config", "Mogheyat"))
            Me.txtShoori.Text = (GetRegKey("Software\Lordabex\AWS\Config", "Shoori"))
            Me.txtHazf.Text = (GetRegKey("Software\Lordabex\AWS\Config", "Hazf"))
            txtJaryanTime.Text = (GetRegKey("Software\Lordabex\AWS\Config", "JaryanTime"))

            Me.txtBadNama.Text = (GetRegKey("Software\Lordabex\AWS\Config", "BadNama"))
            Try
                Me.txtBtBt.Text = (GetRegKey("Software\Lordabex\AWS\Config", "BtBt"))
            Catch ex As Exception
                Me.txtBtBt.Text = "16"
            End Try

            Me.txtxtxt.Text = (GetRegKey("Software\Lordabex\AWS\Config", "xtxt"))
            Me.txtKableMahari.Text = (GetRegKey("Software\Lordabex\AWS\Config", "KableMahari"))

            Me.txtCableLen.Text = (GetRegKey("Software\Lordabex\AWS\Config", "CableLen"))
            Me.txtWindGaugeHeight.Text = (GetRegKey("Software\Lordabex\AWS\Config", "WGaugeHeight"))
            ' The key name "CanblePressure" must stay spelled the same as in btnSave_Click, or the
            ' stored value will not be found.
            Me.txtCablePressure.Text = (GetRegKey("Software\Lordabex\AWS\Config", "CanblePressure"))
            Me.txtEngineering.Text = (GetRegKey("Software\Lordabex\AWS\Config", "Engineering"))

            Try
                ' When this changes the combo text, comboID_TextChanged runs and overwrites the
                ' txtA1bw value loaded above with 23, 24 or "//".
                Me.comboID.Text = (GetRegKey("Software\Lordabex\AWS\Config", "ID"))
            Catch ex As Exception
                Me.comboID.Text = "MASA"
            End Try


        Catch ex As Exception
            MsgBox("GetSetting: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each of these button handlers shows another form's default instance modally. Nothing here
    ''' reads a result back from those forms.
    ''' </summary>
    Private Sub btnWSUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWSUnit.Click
        frmIw.ShowDialog()
    End Sub

    Private Sub btnShoori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShoori.Click
        frmK2.ShowDialog()
    End Sub

    Private Sub BtnJaryanTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJaryanTime.Click
        frmK3.ShowDialog()
    End Sub

    Private Sub btnHazf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHazf.Click
        frmK6.ShowDialog()
    End Sub

    Private Sub btnMogheyat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMogheyat.Click
        frmQc.ShowDialog()
    End Sub

    Private Sub BtnBadNama_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBadNama.Click
        frmAn.ShowDialog()
    End Sub

    Private Sub btnMahari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMahari.Click
        frmXtXt.ShowDialog()
    End Sub

    Private Sub btnType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnType.Click
        frmBtBt.ShowDialog()

    End Sub

    ''' <summary>
    ''' The depth list is written first, before the cable check, so it is saved even when that check
    ''' stops the rest of the save.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim i As Integer
        Try
            Dim omgh As String = ""
            ' With no depths in the list, the "omgh" value is cleared, so removed depths stay
            ' removed.
            If Me.ListView1.Items.Count <> 0 Then
                ' Each entry is followed by "|". For example, "10" and "20" become "10|20|", the
                ' format Load splits.
                For i = 0 To ListView1.Items.Count - 1
                    omgh = omgh & ListView1.Items(i).Text & "|"
                Next
                SetRegKey("Software\Lordabex\AWS\Config", "omgh", omgh)
            Else
                SetRegKey("Software\Lordabex\AWS\Config", "omgh", "")
            End If

        Catch ex As Exception
            ' If building the list fails, the stored list is cleared rather than left half
            ' written.
            SetRegKey("Software\Lordabex\AWS\Config", "omgh", "")
        End Try
        ' A cable pressure needs a cable length. The message is looked up by code in the stored
        ' language, and the form stays open with the cursor in the cable length box.
        If txtCablePressure.TextLength > 0 AndAlso txtCableLen.TextLength = 0 Then
            MsgBox(GetMsgByCode_Lang("_0395", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            txtCableLen.Focus()
            Exit Sub
        End If

        ' If any write throws, the writes after it are skipped. The code still goes on to update
        ' frmBuoyptr and close the form, so older stored values may be used there.
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "Drifting", IIf(Me.chkDrifting.Checked, "True", "False"))
            ' An empty box still adds its separator, so three empty boxes store "..".
            SetRegKey("Software\Lordabex\AWS\Config", "Long", txtLongD.Text & "." & txtLongMM.Text & "." & txtLongSS.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "Lat", txtLatD.Text & "." & txtLatMM.Text & "." & txtLatSS.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "BoyeName", Me.txtBoyeName.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw", txtA1bw.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "BoyeNum", Me.txtCode.Text)

            SetRegKey("Software\Lordabex\AWS\Config", "WSUnit", Me.txtWSUnit.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "Mogheyat", Me.txtMogheyat.Text)

            SetRegKey("Software\Lordabex\AWS\Config", "Shoori", Me.txtShoori.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "Hazf", Me.txtHazf.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "JaryanTime", txtJaryanTime.Text)


            SetRegKey("Software\Lordabex\AWS\Config", "BadNama", Me.txtBadNama.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "BtBt", txtBtBt.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "xtxt", txtxtxt.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "KableMahari", txtKableMahari.Text)

            SetRegKey("Software\Lordabex\AWS\Config", "CableLen", Me.txtCableLen.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "WGaugeHeight", Me.txtWindGaugeHeight.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CanblePressure", Me.txtCablePressure.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "Engineering", Me.txtEngineering.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "ID", Me.comboID.Text)

        Catch ex As Exception
            MsgBox("SaveSetting: " & ex.Message)
        End Try

        ' Prefixing "//" and taking 2 characters from the original length gives the last two
        ' characters of BoyeA1bw, padded with "/". For example, "24" gives "24", "5" gives "/5"
        ' and "" gives "//". BoyeNum is then padded to three digits, so "24" and "7" give "24007".
        frmBuoyptr.txtNumber.Text = ("//" + GetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw")).Substring(GetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw").Length, 2) + Format(Val(GetRegKey("Software\Lordabex\AWS\Config", "BoyeNum")), "000")
        Me.Close()
    End Sub

    Private Sub txtCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.Leave
        ' Only the last three characters count. For example, "12512" gives 512, which is 500 or
        ' more, so the box is checked. The CheckedChanged handler that this fires then finds the
        ' two in agreement and leaves the code alone.
        Me.chkDrifting.Checked = (Val(Me.txtCode.Text.Substring(Math.Max(Me.txtCode.TextLength - 3, 0))) >= 500)
    End Sub

    Private Sub chkDrifting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDrifting.CheckedChanged
        ' This acts only when the check box and the code's last three digits disagree, which
        ' avoids a loop with txtCode_Leave.
        If Me.chkDrifting.Checked <> (Val(Me.txtCode.Text.Substring(Math.Max(Me.txtCode.TextLength - 3, 0))) >= 500) Then
            ' Keeps at most the first two characters before the last three and shifts those three
            ' by 500. For example, checking with "12034" gives "12" plus 534, which is "12534".
            ' Unchecking with "512" gives "012", and checking with an empty code gives "500".
            Me.txtCode.Text = Me.txtCode.Text.Substring(0, Math.Min(2, Math.Max(0, Me.txtCode.TextLength - 3))) & Format((Val(Me.txtCode.Text.Substring(Math.Max(Me.txtCode.TextLength - 3, 0))) + IIf(Me.chkDrifting.Checked, 500, -500)), "000")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmAhAhAh.ShowDialog()
    End Sub

    Private Sub btnID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnID.Click
        frmID.ShowDialog()
    End Sub

    Private Sub comboID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboID.TextChanged
        ' Matching uses the array's Contains, which is exact, so "masa" falls through to "//". The
        ' Integer values become the texts "23" and "24" when assigned.
        Dim OIBB As String() = {"OIBB", "OIKB", "OIZH", "OIAW"}
        Dim MASA As String() = {"MASA", "OING", "OIGG"}
        If OIBB.Contains(Me.comboID.Text) Then
            Me.txtA1bw.Text = 23
        ElseIf MASA.Contains(Me.comboID.Text) Then
            Me.txtA1bw.Text = 24
        Else
            Me.txtA1bw.Text = "//"
        End If
    End Sub

    ''' <summary>
    ''' Every caption comes from the English resource class. If one lookup throws, the captions
    ''' after it keep their earlier text and the error is dropped.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            btnSave.Text = My.Resources.RsrcfrmSettingsbEng.btnSave
            chkDrifting.Text = My.Resources.RsrcfrmSettingsbEng.chkDrifting
            GroupBox1.Text = My.Resources.RsrcfrmSettingsbEng.GroupBox1
            GroupBox2.Text = My.Resources.RsrcfrmSettingsbEng.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmSettingsbEng.GroupBox3
            Label1.Text = My.Resources.RsrcfrmSettingsbEng.Label1
            Label10.Text = My.Resources.RsrcfrmSettingsbEng.Label10
            Label11.Text = My.Resources.RsrcfrmSettingsbEng.Label11
            Label14.Text = My.Resources.RsrcfrmSettingsbEng.Label14
            Label15.Text = My.Resources.RsrcfrmSettingsbEng.Label15
            Label16.Text = My.Resources.RsrcfrmSettingsbEng.Label16
            Label17.Text = My.Resources.RsrcfrmSettingsbEng.Label17
            Label2.Text = My.Resources.RsrcfrmSettingsbEng.Label2
            Label3.Text = My.Resources.RsrcfrmSettingsbEng.Label3
            Label4.Text = My.Resources.RsrcfrmSettingsbEng.Label4
            Label5.Text = My.Resources.RsrcfrmSettingsbEng.Label5
            Label51.Text = My.Resources.RsrcfrmSettingsbEng.Label51
            Label56.Text = My.Resources.RsrcfrmSettingsbEng.Label56
            Label59.Text = My.Resources.RsrcfrmSettingsbEng.Label59
            Label6.Text = My.Resources.RsrcfrmSettingsbEng.Label6
            Label64.Text = My.Resources.RsrcfrmSettingsbEng.Label64
            Label7.Text = My.Resources.RsrcfrmSettingsbEng.Label7
            Label8.Text = My.Resources.RsrcfrmSettingsbEng.Label8
            Me.Text = My.Resources.RsrcfrmSettingsbEng.text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This mirrors setToEnglish but uses the Farsi resource class, with the same
    ''' stop-at-first-failure behaviour.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            btnSave.Text = My.Resources.RsrcfrmSettingsbFarsi.btnSave
            chkDrifting.Text = My.Resources.RsrcfrmSettingsbFarsi.chkDrifting
            GroupBox1.Text = My.Resources.RsrcfrmSettingsbFarsi.GroupBox1
            GroupBox2.Text = My.Resources.RsrcfrmSettingsbFarsi.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmSettingsbFarsi.GroupBox3
            Label1.Text = My.Resources.RsrcfrmSettingsbFarsi.Label1
            Label10.Text = My.Resources.RsrcfrmSettingsbFarsi.Label10
            Label11.Text = My.Resources.RsrcfrmSettingsbFarsi.Label11
            Label14.Text = My.Resources.RsrcfrmSettingsbFarsi.Label14
            Label15.Text = My.Resources.RsrcfrmSettingsbFarsi.Label15
            Label16.Text = My.Resources.RsrcfrmSettingsbFarsi.Label16
            Label17.Text = My.Resources.RsrcfrmSettingsbFarsi.Label17
            Label2.Text = My.Resources.RsrcfrmSettingsbFarsi.Label2
            Label3.Text = My.Resources.RsrcfrmSettingsbFarsi.Label3
            Label4.Text = My.Resources.RsrcfrmSettingsbFarsi.Label4
            Label5.Text = My.Resources.RsrcfrmSettingsbFarsi.Label5
            Label51.Text = My.Resources.RsrcfrmSettingsbFarsi.Label51
            Label56.Text = My.Resources.RsrcfrmSettingsbFarsi.Label56
            Label59.Text = My.Resources.RsrcfrmSettingsbFarsi.Label59
            Label6.Text = My.Resources.RsrcfrmSettingsbFarsi.Label6
            Label64.Text = My.Resources.RsrcfrmSettingsbFarsi.Label64
            Label7.Text = My.Resources.RsrcfrmSettingsbFarsi.Label7
            Label8.Text = My.Resources.RsrcfrmSettingsbFarsi.Label8
            Me.Text = My.Resources.RsrcfrmSettingsbFarsi.text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes only the first selected row. With no selection, SelectedIndices(0) throws, the error
    ''' is swallowed and nothing changes.
    ''' </summary>
    Private Sub btnRemoveSalinity_Click(sender As Object, e As EventArgs) Handles btnRemoveSalinity.Click
        Try
            Me.ListView1.Items.RemoveAt(ListView1.SelectedIndices(0))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnAddSalinity_Click(sender As Object, e As EventArgs) Handles btnAddSalinity.Click
        Try
            ' The text is added without checks. An empty entry is saved but dropped on the next
            ' load, and text containing "|" comes back as separate entries.
            Me.ListView1.Items.Add(New ListViewItem(New String() {txtDepth.Text}))
            txtDepth.Clear()
        Catch ex As Exception

        End Try
    End Sub
End Class
