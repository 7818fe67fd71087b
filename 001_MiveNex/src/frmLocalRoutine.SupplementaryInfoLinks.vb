' Handles form events that edit the supplementary-information list and preview its output through
' LRGenerator. The LinkLabel3 handler rebuilds LRGenerator's SupplementaryInfo from the list rows
' and the pre-phenomena text, then shows the combined result. Other handlers remove a row, show
' Is_CAVOK and clear the result box.
Partial Public Class frmLocalRoutine
    Inherits System.Windows.Forms.Form

    Private Sub btnSIRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSIRemove.Click
        Try
            ' With no row selected, SelectedIndices(0) throws and the empty Catch swallows it, so
            ' the click does nothing.
            lstSupplementaryInfo.Items.RemoveAt(lstSupplementaryInfo.SelectedIndices(0))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim Item
        ' Clearing first keeps repeated clicks from adding each row again.
        LRGenerator.SupplementaryInfo.Clear()
        For Each Item In lstSupplementaryInfo.Items
            ' Item is late-bound, so each row must have at least seven subitems; they are passed
            ' in reverse column order, 6 down to 0.
            LRGenerator.SupplementaryInfo.Add(New clsSupplementaryInfo( _
                                 Item.SubItems(6).Text, _
                                 Item.SubItems(5).Text, _
                                 Item.SubItems(4).Text, _
                                 Item.SubItems(3).Text, _
                                 Item.SubItems(2).Text, _
                                 Item.SubItems(1).Text, _
                                 Item.SubItems(0).text))
        Next
        ' The trailing space is kept, and the message shows this string after
        ' SupplementaryInfoGetResult.
        LRGenerator.RecentWeatherString = txtPrePhenomena.Text & " "
        MsgBox(LRGenerator.SupplementaryInfoGetResult & LRGenerator.RecentWeatherString)
    End Sub

    Private Sub lnkCAVOK_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCAVOK.LinkClicked
        MsgBox(LRGenerator.Is_CAVOK)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtResult.Clear()
    End Sub

End Class
