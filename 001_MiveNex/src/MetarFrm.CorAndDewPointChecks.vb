' Resizes the form to its visible panels, ties the correction dropdown to its checkbox, and warns
' when the dew point exceeds air temperature.
Option Compare Text

Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    Private Sub Panel3_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.VisibleChanged
        ' Panel3's height counts only while it is visible.
        Me.ClientSize = New Size(Me.ClientSize.Width, Panel1.Height + IIf(Panel3.Visible, Panel3.Height, 0) + Panel2.Height)
    End Sub
    Private Sub chkCOR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCOR.CheckedChanged
        ' Checked picks the second entry, unchecked the first.
        If chkCOR.Checked Then comboCOR.SelectedIndex = 1 Else comboCOR.SelectedIndex = 0
        comboCOR.Enabled = chkCOR.Checked
    End Sub

    Private Sub txtdewpoint_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDewPoint.Leave
        ' Blank boxes skip the check and clear the flag; Val reads non-numeric text as zero.
        If txtAirTemp.Text.Trim <> "" AndAlso txtDewPoint.Text.Trim <> "" AndAlso Val(txtDewPoint.Text) > Val(txtAirTemp.Text) Then
            _inDew = True
            MsgBox(GetMsgByCode_Lang("_0557", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            Me.txtDewPoint.Focus()
        Else
            _inDew = False
        End If
    End Sub

End Class
