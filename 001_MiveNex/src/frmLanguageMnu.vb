' Lets the user change the stored interface language from a menu, reading and writing the same
' "language" registry value as the first-run picker. Load preselects the combo box from that
' value, which also fires the flag handler, and OK writes the new choice, closes the form and
' shows a notice.
Option Compare Text
Public Class frmLanguageMnu
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            'Save Language in Registry

            If cboLang.SelectedItem = "English" Or cboLang.SelectedItem = "French" Then
                ' French is stored as "English", so after picking French the next Load preselects
                ' English.
                SetRegKey("Software\Lordabex\AWS\Config", "language", "English")
            Else
                SetRegKey("Software\Lordabex\AWS\Config", "language", cboLang.SelectedItem)
            End If

        Catch ex As Exception
            SetRegKey("Software\Lordabex\AWS\Config", "language", "فارسی")
        End Try
        Me.Close()
        ' The notice text is looked up by code "_0053" in English whatever language was just
        ' chosen.
        MsgBox(GetMsgByCode_Lang("_0053", "English"), MsgBoxStyle.Information)

    End Sub

    Private Sub frmLanguage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "فارسی" Then
                Me.cboLang.SelectedItem = "فارسی"
            ElseIf GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.cboLang.SelectedItem = "English"
            Else
                ' Any other stored value, including an empty one, preselects French.
                Me.cboLang.SelectedItem = "French"
            End If
        Catch ex As Exception
            Me.cboLang.SelectedItem = "فارسی"
            Exit Sub
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel closes without touching the registry.
        Me.Close()
    End Sub

    Private Sub cboLang_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLang.SelectedIndexChanged
        Try
            Dim strPath As String = My.Application.Info.DirectoryPath
            If Me.cboLang.SelectedItem = "English" Then
                pbxflag.Image = System.Drawing.Image.FromFile(IO.Path.Combine(strPath, "Pics", "en_lang.gif"))
            ElseIf Me.cboLang.SelectedItem = "فارسی" Then
                pbxflag.Image = System.Drawing.Image.FromFile(IO.Path.Combine(strPath, "Pics", "ir_lang.gif"))
            ElseIf Me.cboLang.SelectedItem = "French" Then
                pbxflag.Image = System.Drawing.Image.FromFile(IO.Path.Combine(strPath, "Pics", "fr_lang.gif"))
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
