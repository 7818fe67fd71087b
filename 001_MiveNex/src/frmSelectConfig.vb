' Asks the user to choose between rbHasEXT and rbDontHasEXT, and returns that choice through
' DialogResult. On load it maps Enter and Escape to the two buttons and sets the captions in
' English or Farsi from resources, based on the stored language value. Setting DialogResult on a
' modal form closes it and hands No (rbDontHasEXT) or Yes to the ShowDialog call.
Option Compare Text

Public Class frmSelectConfig

    ''' <summary>
    ''' Closing a modal form without setting a result returns Cancel, not Yes or No.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Close()
    End Sub

    Private Sub btnsaveANDcontinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsaveANDcontinue.Click
        ' Yes is returned whenever rbDontHasEXT is unchecked, including when neither option is
        ' checked.
        If rbDontHasEXT.Checked Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        End If


    End Sub

    ''' <summary>
    ''' Each handler clears the other option only when its own becomes checked, so the two stay
    ''' exclusive without triggering each other again.
    ''' </summary>
    Private Sub rbKhokar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHasEXT.CheckedChanged

        If rbHasEXT.Checked = True Then
            rbDontHasEXT.Checked = False
        End If

    End Sub

    Private Sub rbDontHasEXT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDontHasEXT.CheckedChanged
        If rbDontHasEXT.Checked = True Then
            rbHasEXT.Checked = False
        End If
    End Sub

    Private Sub frmSelectConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enter acts as save-and-continue and Escape acts as btnsave.
        Me.AcceptButton = btnsaveANDcontinue
        Me.CancelButton = btnsave
        Try
            ' The comparison is case-insensitive, and any other value, or a missing one, gives the
            ' Farsi captions.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub setToEnglish()

        ' A failing resource lookup stops here, leaving the remaining captions at their designer
        ' text.
        Try
            btnsave.Text = My.Resources.rsrcfrmStartEng.btnsave
            btnsaveANDcontinue.Text = My.Resources.rsrcfrmStartEng.btnsaveANDcontinue
            rbDontHasEXT.Text = My.Resources.rsrcfrmStartEng.rbDontHasEXT
            rbHasEXT.Text = My.Resources.rsrcfrmStartEng.rbHasEXT
        Catch ex As Exception

        End Try

    End Sub

    Private Sub setToFarsi()

        Try
            btnsave.Text = My.Resources.RsrcfrmStartFarsi.btnsave
            btnsaveANDcontinue.Text = My.Resources.RsrcfrmStartFarsi.btnsaveANDcontinue
            rbDontHasEXT.Text = My.Resources.RsrcfrmStartFarsi.rbDontHasEXT
            rbHasEXT.Text = My.Resources.RsrcfrmStartFarsi.rbHasEXT
        Catch ex As Exception

        End Try
    End Sub
End Class
