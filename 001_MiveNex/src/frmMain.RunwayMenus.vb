' Each click handler shows the default instance of a run-way form, so repeated clicks bring back
' the same window instead of opening new ones; the parameters handler is wired to the menu item
' whose name ends in 1.
Partial Public Class frmMain
    ' The run-way menu opens the same forms as on frmMainSonati.
    Private Sub AddRemoveRunWayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRemoveRunWayToolStripMenuItem.Click
        frmRunWayAddRemove.Show()
    End Sub
    Private Sub AddRemoveParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRemoveParametersToolStripMenuItem1.Click
        frmRunWayParametersAddRemove.Show()
    End Sub
    Private Sub mnuSubImportantRunWayParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubImportantRunWayParameters.Click
        frmImportantAirportParam.Show()
    End Sub
End Class
