' Shows a small menu form: two buttons each open a further dialog modally, and a third closes this
' form. On load, the captions switch to English only when the stored language setting matches
' "English", case-insensitively under Option Compare Text. Otherwise the captions are left
' unchanged, and any error reading the setting is ignored.
Option Compare Text

''' <summary>
''' Communication platform: the priority list of the communication channels and the manual
''' choice of the channel.
''' </summary>
Public Class frmCommunication

    Private Sub frmCommunication_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.Text = "Communication platform"
                btnSchedule.Text = "Priority of communication platforms"
                btnManual.Text = "Manual platform selection"
                btnClose.Text = "Close"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchedule.Click
        Dim f As New frmScheduleCommunication
        ' ShowDialog blocks until the child closes, so Dispose runs only after the user is done
        ' with it.
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub btnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click
        Dim f As New frmMannualComunicationselect
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
