' Lets the user build a list of runway-and-sensor pairs: runway names come from a pipe-delimited
' registry value, and picking another runway empties the list.
Option Compare Text

Public Class frmRunWayParametersAddRemove

    Public NameArray() As String


    Private Sub frmRunWayParametersAddRemove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.List.Items.Clear()
            Me.comboRunway.Items.Clear()
        Catch ex As Exception

        End Try

        Try

            ' Empty segments from doubled or trailing pipes are skipped below, so "R1||R2|" yields
            ' R1 and R2; any failure leaves the combo box empty.
            NameArray = Split(GetRegKey("Software\Lordabex\AWS\Config", "RunWayNum"), "|", , vbTextCompare)
            For I = 0 To NameArray.Count - 1

                If NameArray(I) = "" Then
                Else
                    Me.comboRunway.Items.Add(NameArray(I))
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Each entry joins the selected runway and sensor with "|".
        List.Items.Add(Me.comboRunway.SelectedItem & "|" & Me.combosensors.SelectedItem)
    End Sub



    Private Sub comboRunway_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboRunway.SelectedIndexChanged
        ' Pairs added for the previous runway are discarded.
        List.Items.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.List.Items.Remove(Me.List.SelectedItem)
    End Sub
End Class
