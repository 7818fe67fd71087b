' Lets the user choose between two main forms, frmMainSonati and frmMain, and can remember that
' choice so later launches go straight to it. All settings are values under one Config registry
' key, read with GetRegKey and written with SetRegKey. On load the form takes its captions from
' the English or Farsi resources according to the stored language and restores the saved checkbox
' and radio states. If chbxAlways is stored True, it hides itself and opens the remembered form
' modally.
Option Compare Text

Public Class frmStartButton

    ''' <summary>
    ''' The two radio buttons are kept exclusive by hand: each clears the other when it becomes
    ''' checked, and the other's handler then does nothing because its Checked is False.
    ''' </summary>
    Private Sub rbKhokar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbKhokar.CheckedChanged
        If (rbKhokar.Checked = True) Then rbSonati.Checked = False
    End Sub

    Private Sub rbSonati_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSonati.CheckedChanged
        If (rbSonati.Checked = True) Then rbKhokar.Checked = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            If chbxAlways.Checked = True Then
                SetRegKey("Software\Lordabex\AWS\Config", "chbxAlways", True)
            Else
                SetRegKey("Software\Lordabex\AWS\Config", "chbxAlways", False)
            End If

            ' When neither option is checked, the stored radio values are left as they were.
            If rbSonati.Checked = True Then
                SetRegKey("Software\Lordabex\AWS\Config", "rbSonati", True)
                SetRegKey("Software\Lordabex\AWS\Config", "rbKhokar", False)
            ElseIf (rbKhokar.Checked = True) Then
                SetRegKey("Software\Lordabex\AWS\Config", "rbKhokar", True)
                SetRegKey("Software\Lordabex\AWS\Config", "rbSonati", False)
            End If

        Catch ex As Exception

        End Try
        ' The form closes and the message (code _0560 in the stored language) shows even when a
        ' write above failed, since the Catch swallows it.
        Me.Close()
        MsgBox(GetMsgByCode_Lang("_0560", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
    End Sub

    Private Sub frmStartButton_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this case-insensitive, so "english" also matches; any
            ' other value selects Farsi.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        Try
            ' If reading or converting the stored value fails, the setting is written as False so
            ' later reads find a value.
            chbxAlways.Checked = GetRegKey("Software\Lordabex\AWS\Config", "chbxAlways")
        Catch ex As Exception
            SetRegKey("Software\Lordabex\AWS\Config", "chbxAlways", False)
        End Try
        Try
            ' Once the remembered form's dialog closes, this picker closes too.
            If GetRegKey("Software\Lordabex\AWS\Config", "chbxAlways") = True Then
                rbSonati.Checked = GetRegKey("Software\Lordabex\AWS\Config", "rbSonati")
                rbKhokar.Checked = GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar")
                Me.Hide()
                If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") Then
                    frmMainSonati.ShowDialog()
                    Me.Close()
                ElseIf GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") Then
                    frmMain.ShowDialog()
                    Me.Close()
                End If

            Else
                ' The saved choices are restored and the form stays open for the user.
                rbSonati.Checked = GetRegKey("Software\Lordabex\AWS\Config", "rbSonati")
                rbKhokar.Checked = GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar")

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub setToEnglish()
        Try
            ' The first failing lookup skips the remaining assignments, leaving those captions at
            ' their designer text.
            GroupBox1.Text = My.Resources.RsrcfrmStartButtonEng.GroupBox1
            btnsave.Text = My.Resources.RsrcfrmStartButtonEng.btnsave
            rbSonati.Text = My.Resources.RsrcfrmStartButtonEng.rbSonati
            rbKhokar.Text = My.Resources.RsrcfrmStartButtonEng.rbKhokar
            chbxAlways.Text = My.Resources.RsrcfrmStartButtonEng.chbxAlways
            btnCancel.Text = My.Resources.RsrcfrmStartButtonEng.btnCancel


        Catch ex As Exception

        End Try
    End Sub


    Private Sub setToFarsi()
        Try
            GroupBox1.Text = My.Resources.RsrcFrmStartButtonFarsi.GroupBox1
            btnsave.Text = My.Resources.RsrcFrmStartButtonFarsi.btnsave
            rbSonati.Text = My.Resources.RsrcFrmStartButtonFarsi.rbSonati
            rbKhokar.Text = My.Resources.RsrcFrmStartButtonFarsi.rbKhokar
            chbxAlways.Text = My.Resources.RsrcFrmStartButtonFarsi.chbxAlways
            btnCancel.Text = My.Resources.RsrcFrmStartButtonFarsi.btnCancel

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without writing any setting.
        Me.Close()
    End Sub
End Class
