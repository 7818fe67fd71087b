' Edits four numeric climate settings (Harart, Panjak, IW, Sn) stored as string values under one
' registry key. On load it picks English or Farsi captions from a stored "language" value, then
' copies the stored settings into the matching text boxes. Key filters limit each box to digits
' and Backspace. Saving writes the four boxes back to the same key names and closes the form.
' Three buttons open other forms modally.
Option Compare Text
Public Class frmSettingsClimat
    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this match case-insensitive, so "english" also selects
            ' English. Any other value selects Farsi; if the read throws, neither runs and the
            ' designer captions stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        ' This is kept in its own Try so the stored values still load when the language step
        ' fails.
        Try
            txtHarart.Text = GetRegKey("Software\Lordabex\AWS\Config", "Harart")
            txtPanjak.Text = GetRegKey("Software\Lordabex\AWS\Config", "Panjak")
            txtIW.Text = GetRegKey("Software\Lordabex\AWS\Config", "IW")
            txtSn.Text = GetRegKey("Software\Lordabex\AWS\Config", "Sn")
        Catch ex As Exception
            MsgBox("GetSetting: " & ex.Message)
        End Try
    End Sub

    Private Sub txtHazf_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanjak.KeyPress
        ' Asc(0) converts 0 to "0", giving 48, and Asc(9) gives 57. So "5" (53) passes, while "a"
        ' (97) has its character replaced. Backspace is let through so users can still delete.
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then Exit Sub
        e.KeyChar = ""
    End Sub

    Private Sub txtShoori_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHarart.KeyPress
        ' Same digit-and-Backspace filter as txtPanjak.
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then Exit Sub
        e.KeyChar = ""
    End Sub

    Private Sub txtIW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIW.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then Exit Sub
        e.KeyChar = ""
    End Sub

    Private Sub txtSn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSn.KeyPress
        If (Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9)) Or e.KeyChar = Chr(8) Then Exit Sub
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' The boxes are written in order, so an error partway leaves the earlier values saved and
    ''' skips the later ones.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "Harart", txtHarart.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "Panjak", txtPanjak.Text)

            SetRegKey("Software\Lordabex\AWS\Config", "IW", txtIW.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "Sn", txtSn.Text)
        Catch ex As Exception
            MsgBox("SaveSetting: " & ex.Message)
        End Try
        ' The form closes even after a save error, dropping the unsaved edits.
        Me.Close()
    End Sub

    Private Sub btnWSUnit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWSUnit.Click
        ' ShowDialog blocks this form until the opened form closes.
        frmIw1.ShowDialog()
    End Sub

    Private Sub btnHararat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHararat.Click
        frmIy.ShowDialog()
    End Sub

    Private Sub btnPanjak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanjak.Click
        frmPanjak.ShowDialog()
    End Sub

    Private Sub setToEnglish()
        Try
            ' Only these labels, the button and the title are translated; other controls keep
            ' their designer text.
            Me.Label4.Text = My.Resources.RsrcfrmSettingsClimatEng.Label4
            Me.Label1.Text = My.Resources.RsrcfrmSettingsClimatEng.Label1
            Me.Label16.Text = My.Resources.RsrcfrmSettingsClimatEng.Label16
            Me.Label15.Text = My.Resources.RsrcfrmSettingsClimatEng.Label15
            Me.btnSave.Text = My.Resources.RsrcfrmSettingsClimatEng.btnSave
            Me.Text = My.Resources.RsrcfrmSettingsClimatEng.text
        Catch ex As Exception

        End Try

    End Sub

    Private Sub setToFarsi()
        Try
            Me.Label4.Text = My.Resources.RsrcfrmSettingsClimatFarsi.Label4
            Me.Label1.Text = My.Resources.RsrcfrmSettingsClimatFarsi.Label1
            Me.Label16.Text = My.Resources.RsrcfrmSettingsClimatFarsi.Label16
            Me.Label15.Text = My.Resources.RsrcfrmSettingsClimatFarsi.Label15
            Me.btnSave.Text = My.Resources.RsrcfrmSettingsClimatFarsi.btnSave
            Me.Text = My.Resources.RsrcfrmSettingsClimatFarsi.text
        Catch ex As Exception

        End Try
    End Sub
End Class
