' Lets the user pick an interface language on first run and stores it as the "language" value
' under Software\Lordabex\AWS\Config through SetRegKey. Load and Activated read that value back
' and, when it is already set, hide the form and show frmStart, so the picker is skipped. Option
' Compare Text makes the = string tests here case-insensitive.
Option Compare Text
Public Class frmLanguage

#Region "Form Event"
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            'Save Language in Registry
            If cboLang.SelectedItem = "English" Or cboLang.SelectedItem = "French" Then
                SetRegKey("Software\Lordabex\AWS\Config", "language", cboLang.SelectedItem)
            Else
                SetRegKey("Software\Lordabex\AWS\Config", "language", cboLang.SelectedItem)
            End If

        Catch ex As Exception
            ' If saving the selection throws, "فارسی" is written as the fallback language.
            SetRegKey("Software\Lordabex\AWS\Config", "language", "فارسی")
        End Try
        ' Hide, not Close: closing fires FormClosed, which exits the application before frmStart
        ' could run.
        Me.Hide()
        frmStart.Show()
    End Sub

    Private Sub frmLanguage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated can fire again after Load, so the registry check is repeated to skip the
        ' picker once a language exists.
        If GetRegKey("Software\Lordabex\AWS\Config", "language") = "" Then
            'show forms
        Else
            Me.Hide()
            frmStart.Show()
        End If

    End Sub

    Private Sub frmLanguage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Closing this form by any route ends the process, and End follows as a hard stop.
            Application.Exit()
            End

        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmLanguage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If GetRegKey("Software\Lordabex\AWS\Config", "language") = "" Then
            Me.AcceptButton = btnOk
            Me.CancelButton = btnCancel
            Try
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "فارسی" Then
                    Me.cboLang.SelectedItem = "فارسی"
                ElseIf GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    Me.cboLang.SelectedItem = "English"
                Else
                    Me.cboLang.SelectedItem = "فارسی"
                End If

            Catch ex As Exception
                Me.cboLang.SelectedItem = "فارسی"
                Exit Sub
            End Try
        Else
            Me.Hide()
            frmStart.Show()
        End If

    End Sub

    ''' <summary>
    ''' End terminates at once without saving a language, so the next start shows the picker again.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        End
    End Sub

    Private Sub cboLang_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLang.SelectedIndexChanged
        Try
            ' Flag images come from a Pics folder beside the executable; a missing file is ignored
            ' and the old picture stays.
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
#End Region

End Class
