' When the form closes, it disables mduMain.tmrSendClimat so that timer stops raising its events.
Imports System.ServiceProcess
Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form

    Private Sub frmClimat_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        mduMain.tmrSendClimat.Enabled = False

    End Sub

End Class
