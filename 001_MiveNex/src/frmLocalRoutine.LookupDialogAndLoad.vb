' Builds a modal lookup picker from an in-memory table and wires this form's input behaviour:
' field resets on load, wind VRB toggling, key filters that block or uppercase characters, and
' focus moves. _show_lookup creates the picker form, grid and buttons, shows the picker modally,
' and reads the chosen key back once it closes. The three _lookup_ handlers run only while the
' picker is open and are detached before everything is disposed. Those handlers find the grid and
' buttons by their position in the picker's Controls collection, so the order in which
' _show_lookup adds them must be kept. Option Compare Text makes the plain string comparisons here
' case-insensitive.
Option Compare Text

Imports AWSinterface

Partial Public Class frmLocalRoutine
    Inherits System.Windows.Forms.Form


#Region "Variables"

    ''' <summary>
    ''' Returns column 0 of the chosen table row, or an empty string when the dialog is cancelled or
    ''' no row is selected. _lookups(lookup_name) is read as rows of cells: row 0 holds the column
    ''' headers and column 0 of each row is the key, so neither is shown in the grid.
    ''' </summary>
    Private Function _show_lookup(title As String, lookup_name As String) As String
        Dim _lookup As New Form

        With _lookup
            .AutoSize = True
            .AutoSizeMode = AutoSizeMode.GrowAndShrink
            .Text = title
            .Font = New System.Drawing.Font("tahoma", 8, FontStyle.Regular)
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            .StartPosition = FormStartPosition.CenterScreen
            .Tag = False
            ' KeyPreview lets _lookup_keypress see Escape even while the grid has focus.
            .KeyPreview = True
            AddHandler .Shown, AddressOf _lookup_shown
            AddHandler .KeyPress, AddressOf _lookup_keypress
        End With

        Dim _viewer As New DataGridView
        With _viewer
            .AutoSize = True
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RightToLeft = Windows.Forms.RightToLeft.Yes
            .RowHeadersVisible = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            .RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            ' With editing only in code, a double-click on a cell reaches _lookup_cell_dclick
            ' instead of opening a cell editor.
            .EditMode = DataGridViewEditMode.EditProgrammatically
            AddHandler .CellDoubleClick, AddressOf _lookup_cell_dclick
        End With

        ' Header cell x becomes grid column x-1; for a header row of four cells, cells 1 to 3 give
        ' grid columns 0 to 2.
        For x = 1 To _lookups(lookup_name)(0).Count - 1
            _viewer.Columns.Add(x, _lookups(lookup_name)(0)(x))
            _viewer.Columns(x - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next

        For x = 1 To _lookups(lookup_name).Count - 1
            _viewer.Rows.Add(_lookups(lookup_name)(x).Skip(1).ToArray)
            _viewer.Rows(x - 1).Tag = x
            ' Odd table rows are shaded, which shades grid rows 0, 2, 4 and so on.
            If x Mod 2 <> 0 Then
                _viewer.Rows(x - 1).DefaultCellStyle.BackColor = Color.LightCyan
            End If
        Next


        ' The grid must be added first and the Ok and Cancel buttons second and third, because
        ' _lookup_shown reads Controls(0), (1) and (2).
        _lookup.Controls.Add(_viewer)

        Dim _ok_button As New Button
        _ok_button.Text = "&Ok"
        ' Setting DialogResult on a button makes a click close the modal form with that result.
        _ok_button.DialogResult = Windows.Forms.DialogResult.OK
        _lookup.Controls.Add(_ok_button)
        Dim _cancel_button As New Button
        _cancel_button.Text = "&Cancel"
        _cancel_button.DialogResult = Windows.Forms.DialogResult.Cancel
        _lookup.Controls.Add(_cancel_button)
        Dim _res As String = ""
        If _lookup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If _viewer.SelectedRows.Count > 0 Then
                ' The row's Tag holds its table row, so the grid row maps back to the table row.
                _res = _lookups(lookup_name)(CInt(_viewer.SelectedRows.Item(0).Tag))(0)
            End If
        End If


        RemoveHandler _lookup.Shown, AddressOf _lookup_shown
        RemoveHandler _lookup.KeyPress, AddressOf _lookup_keypress
        RemoveHandler _viewer.CellDoubleClick, AddressOf _lookup_cell_dclick

        _lookup.Controls.Remove(_cancel_button)
        _lookup.Controls.Remove(_ok_button)
        _lookup.Controls.Remove(_viewer)

        _cancel_button.Dispose()
        _ok_button.Dispose()
        _viewer.Dispose()
        _lookup.Dispose()
        Return _res
    End Function

    ''' <summary>
    ''' Runs once the dialog is visible and the grid has auto-sized to its content. It freezes that
    ''' size, lets the last column fill any spare width, and places both buttons inside the grid's
    ''' bottom-left corner. For a grid 300 pixels high and buttons 23 pixels high, both buttons get
    ''' Top 267, with Cancel 10 pixels to the right of Ok. SendToBack puts the grid behind the
    ''' buttons so they stay visible over it.
    ''' </summary>
    Private Sub _lookup_shown(sender As Object, e As EventArgs)
        With CType(sender, Form)
            With CType(.Controls(0), DataGridView)
                Dim _width As Integer = .Width, _height As Integer = .Height
                .AutoSize = False
                .Width = _width
                .Height = _height
                .Columns((.ColumnCount - 1)).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

                Dim _ok_button As Button = CType(CType(sender, Form).Controls(1), Button)
                Dim _cancel_button As Button = CType(CType(sender, Form).Controls(2), Button)

                _ok_button.Left = 10
                _ok_button.Top = _height - 10 - _ok_button.Height

                _cancel_button.Left = 20 + _ok_button.Width
                _cancel_button.Top = _height - 10 - _cancel_button.Height

                .SendToBack()
            End With
        End With
    End Sub

    Private Sub _lookup_keypress(sender As Object, e As KeyPressEventArgs)
        ' Setting DialogResult on a modal form closes it, so ShowDialog in _show_lookup returns
        ' Cancel.
        If e.KeyChar = ChrW(Keys.Escape) Then CType(sender, Form).DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Closing with OK makes _show_lookup read whichever row is selected at that moment.
    ''' </summary>
    Private Sub _lookup_cell_dclick(sender As Object, e As DataGridViewCellEventArgs)
        Dim _form As Form = CType(sender, DataGridView).FindForm()
        _form.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region


#Region "_chk_validity"
    Private Function _chk_validity() As Boolean
    End Function
#End Region


    Private Sub MetarFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub frmLocalRoutine_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter acts like Tab by sending a Tab keystroke, moving focus to the next control.
        If e.KeyChar = ChrW(Keys.Enter) Then SendKeys.Send("{Tab}")
    End Sub

    Private Sub frmLocalRoutine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Each CheckedChanged handler is called directly, before its related fields are reset,
            ' so it runs once on load without a user click.
            Me.chkShowRVR_CheckedChanged(sender, e)
            txtRVRbandNo.Clear()
            cboRVRParallBands.SelectedIndex = 0
            cboRVRPosition.SelectedIndex = 0
            txtRVRAvgView.Clear()
            cboRVRAbvBlw.SelectedIndex = 0
            txtRVRViewRef.Clear()

            Me.chkVisRanway_CheckedChanged(sender, e)
            txtVisBandsNo.Clear()
            cboVisPrallelBands.SelectedIndex = 0
            cboVisSection.SelectedIndex = 0
            txtVisRwyPrevailingView.Clear()

            comboWindSpeedUnit.SelectedIndex = 1

            chkWindBandsWind_CheckedChanged(sender, e)

            Me.ChkQFERunway_CheckedChanged(sender, e)
            txtQFEBandNo.Clear()
            cboQFEParallBands.SelectedIndex = 0
            cboQFEPosition.SelectedIndex = 0
            txtQFE.Clear()

            optSkySeen_CheckedChanged(sender, e)
            cboCloudType.SelectedIndex = 0
            cboCloudParallBands.SelectedIndex = 0

            cboSILocationOfPhenomena.SelectedIndex = 0
            cboSISigPhenomena.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _frmMetarGozashte.ShowDialog()
    End Sub

    Private Sub chkWindVRB_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkWindVRB.CheckedChanged
        ' Checking replaces the whole direction text with VRB; unchecking removes each VRB from
        ' the text and leaves any other characters.
        If chkWindVRB.Checked Then
            txtWindDirection.Text = "VRB"
        Else
            txtWindDirection.Text = txtWindDirection.Text.Replace("VRB", "")
        End If
    End Sub

    Private Sub txtWindDirection_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Under Option Compare Text this also matches vrb typed in lowercase.
        chkWindVRB.Checked = (txtWindDirection.Text = "VRB")

    End Sub

    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Asc(0) and Asc(9) convert the numbers to the strings "0" and "9", so the range is
        ' character codes 48 to 57, the digits. Digits, backspace, slash and either x pass, with x
        ' raised to X; any other key is replaced by the null character.
        If Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9) Or (e.KeyChar = ChrW(Keys.Back)) Or e.KeyChar = "x"c Or e.KeyChar = "/"c Or e.KeyChar = "X"c Then
            If e.KeyChar = "x"c Then
                e.KeyChar = UCase(e.KeyChar)
            End If
        Else
            e.KeyChar = Nothing
        End If
    End Sub


    Private Sub TextBox9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passing Me makes this form the owner of the dialog.
        _frmMetarHazer.ShowDialog(Me)
    End Sub

    Private Sub TextBox10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.frmMetarGozashteLocal.ShowDialog()
    End Sub
    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' The reverse filter: digits are replaced by the null character and every other key is
        ' uppercased.
        If Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9) Then
            e.KeyChar = Nothing
        Else
            e.KeyChar = UCase(e.KeyChar)
        End If

    End Sub

    Private Sub ComboBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only lowercase c (code 99) and t (code 116) are handled, and the string "116" is
        ' converted to a number for the comparison. Either key is swallowed and the cloud type
        ' list jumps to index 1 or 2.
        If Asc(e.KeyChar) = 99 Then
            e.KeyChar = Nothing
            cboCloudType.SelectedIndex = 1
        ElseIf Asc(e.KeyChar) = "116" Then
            e.KeyChar = Nothing
            cboCloudType.SelectedIndex = 2
        End If
    End Sub

    Private Sub ComboBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the comboUTC list whichever control raised the click.
        comboUTC.DroppedDown = True
    End Sub
    Private Sub ComboBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub txtPhenomena_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Signs are stripped when characters 2 and 3 are TS and the text ends there or a space
        ' follows. "+TS" becomes "TS" and "-TS GR" becomes "TS GR", while "+TSRA" is left
        ' unchanged because R follows TS. Every - and + in the text is removed, not only the
        ' leading one.
        If txtPhenomena.TextLength >= 3 AndAlso (txtPhenomena.Text.ToUpper.Substring(1, 2) = "TS" AndAlso (txtPhenomena.TextLength = 3 OrElse txtPhenomena.Text.Chars(3) = " ")) Then
            txtPhenomena.Text = txtPhenomena.Text.Replace("-", "").Replace("+", "")
        End If
    End Sub

    Private Sub DateTimePicker2_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Entering the picker moves focus to the control after comboUTC in tab order, counting
        ' controls that are not tab stops, skipping nested children and wrapping at the end.
        Me.SelectNextControl(DirectCast(comboUTC, Control), True, False, False, True)
    End Sub

End Class
