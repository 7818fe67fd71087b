' A picker dialog lists two fixed tables of codes with localized descriptions and writes the
' chosen code into frmSettingsb.txtMogheyat before closing. The load handler picks the caption
' language from a registry value and fills both grids. The grid Enter handlers record which grid
' last had focus in grid2Chosen, and Button1 reads that flag to decide where to take the value
' from. Double-clicking either grid commits the value directly. The Escape key closes the dialog
' without changing the text box.
Option Compare Text

Public Class frmQc

    ''' <summary>
    ''' False until DataGridView2 gains focus, so Button1 reads DataGridView1 if the user has not
    ''' entered either grid yet.
    ''' </summary>
    Private grid2Chosen As Boolean

    Private Sub DataGridView1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Enter
        grid2Chosen = False
    End Sub

    Private Sub DataGridView2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView2.Enter
        grid2Chosen = True
    End Sub

    Private Sub frmAn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape character.
        If e.KeyChar = Chr(27) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmQc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this comparison ignore case, so "english" also selects
            ' English captions; if the registry read throws, neither setter runs and the designer
            ' captions stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        DataGridView1.Rows.Clear()

        ' Clearing first guarantees exactly four rows, so indices 0 to 3 below are always valid
        ' even if the form is loaded again.
        DataGridView1.Rows.Add(4)

        DataGridView1.Rows(0).Cells("code").Value = "1"
        DataGridView1.Rows(1).Cells("code").Value = "3"
        DataGridView1.Rows(2).Cells("code").Value = "5"
        DataGridView1.Rows(3).Cells("code").Value = "7"

        DataGridView1.Rows(0).Cells("tool").Value = GetMsgByCode_Lang("_0374", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("tool").Value = GetMsgByCode_Lang("_0374", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("tool").Value = GetMsgByCode_Lang("_0375", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("tool").Value = GetMsgByCode_Lang("_0375", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        DataGridView1.Rows(0).Cells("arz").Value = GetMsgByCode_Lang("_0376", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("arz").Value = GetMsgByCode_Lang("_0377", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("arz").Value = GetMsgByCode_Lang("_0377", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("arz").Value = GetMsgByCode_Lang("_0376", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        DataGridView2.Rows.Clear()

        DataGridView2.Rows.Add(6)

        ' Each row pairs the two codes in code1 and code2, so one row offers two selectable
        ' values.
        DataGridView2.Rows(0).Cells("code1").Value = "7"
        DataGridView2.Rows(1).Cells("code1").Value = "5"

        DataGridView2.Rows(2).Cells("code1").Value = "7"
        DataGridView2.Rows(3).Cells("code1").Value = "5"
        DataGridView2.Rows(4).Cells("code1").Value = "3"
        DataGridView2.Rows(5).Cells("code1").Value = "7"

        DataGridView2.Rows(0).Cells("code2").Value = "1"
        DataGridView2.Rows(1).Cells("code2").Value = "3"

        DataGridView2.Rows(2).Cells("code2").Value = "1"
        DataGridView2.Rows(3).Cells("code2").Value = "3"
        DataGridView2.Rows(4).Cells("code2").Value = "1"
        DataGridView2.Rows(5).Cells("code2").Value = "5"

        DataGridView2.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0378", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView2.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0379", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        DataGridView2.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0380", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView2.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0381", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView2.Rows(4).Cells("type").Value = GetMsgByCode_Lang("_0382", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView2.Rows(5).Cells("type").Value = GetMsgByCode_Lang("_0383", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        ' Locking the description cells leaves the code cells as the only values a user would
        ' meaningfully pick here.
        DataGridView2.Rows(0).Cells("type").ReadOnly = True
        DataGridView2.Rows(1).Cells("type").ReadOnly = True
        DataGridView2.Rows(2).Cells("type").ReadOnly = True
        DataGridView2.Rows(3).Cells("type").ReadOnly = True
        DataGridView2.Rows(4).Cells("type").ReadOnly = True
        DataGridView2.Rows(5).Cells("type").ReadOnly = True


        ' A single full-row selection keeps CurrentRow unambiguous for DataGridView1, while
        ' CurrentCell still follows the clicked cell, which DataGridView2 relies on.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
        DataGridView2.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView2.MultiSelect = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If grid2Chosen Then
                ' The value comes from the exact current cell, so a current cell in the "type"
                ' column makes CInt throw; the catch swallows it and the dialog closes with the
                ' text box unchanged.
                frmSettingsb.txtMogheyat.Text = CInt(DataGridView2.CurrentCell.Value)
            Else
                ' The row's "code" column is used whatever cell was clicked, so selecting the
                ' "tool" cell of row 2 still writes "5".
                frmSettingsb.txtMogheyat.Text = DataGridView1.CurrentRow.Cells("code").Value
            End If
        Catch ex As Exception

        End Try
        ' The dialog closes whether or not the assignment succeeded.
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsb.txtMogheyat.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Double-clicking any cell of a row commits that row's code, as Button1 does.
        frmSettingsb.txtMogheyat.Text = DataGridView1.CurrentRow.Cells("code").Value
        Me.Close()
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        frmSettingsb.txtMogheyat.Text = DataGridView2.CurrentCell.Value
        Me.Close()
    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        Try
            ' Assigning to an Integer converts the cell value, so code cells such as "7" pass,
            ' while a localized "type" text fails and reaches the catch.
            Dim a As Integer = DataGridView2.CurrentCell.Value
            frmSettingsb.txtMogheyat.Text = a
            Me.Close()
        Catch ex As Exception
            ' On failure the dialog stays open so the user can double-click a code cell instead.
            MsgBox(GetMsgByCode_Lang("_0384", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try
    End Sub

#Region "set to English"
    ''' <summary>
    ''' Any missing resource is ignored, leaving whatever captions were already set.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmQCEng.text
            Button1.Text = My.Resources.RsrcfrmQCEng.Button1
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "set to Farsi"
    ''' <summary>
    ''' Mirrors setToEnglish with the Farsi resource set, and errors are ignored the same way.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmQCFarsi.text
            Button1.Text = My.Resources.RsrcfrmQCFarsi.Button1
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
