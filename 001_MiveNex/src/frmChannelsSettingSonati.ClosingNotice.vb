' On closing, switches off the main form's four update timers, then shows an informational notice.
Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form


    Private Sub frmChannelsSettingSonati_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMain.tmrUpdateValue.Enabled = False
        frmMain.tmrUpdateLabel.Enabled = False
        frmMain.tmrUpdateItem.Enabled = False
        frmMain.tmrGridUpdate.Enabled = False
        ' The notice text comes from GetMsgByCode_Lang, given code _0049 and the registry's
        ' language value.
        MsgBox(GetMsgByCode_Lang("_0049", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)

    End Sub

End Class
