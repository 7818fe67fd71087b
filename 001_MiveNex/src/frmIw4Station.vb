' Shows a pick list of four codes with localized descriptions, and writes the chosen code into
' frmWMOCode.txtWind before closing. The language value read from the registry picks English or
' Farsi resource strings for the caption and button.
Option Compare Text

Public Class frmIw4Station
    Private Sub frmIR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Option Compare Text makes this match case-insensitive. Any other value, including an
            ' empty one, selects Farsi. If the read throws, the catch leaves the designer captions
            ' in place.
            If (GetRegKey("Software\Lordabex\AWS\Config", "language") = "English") Then

                setToEnglish()
            Else
                setToFarsi()
            End If

        Catch ex As Exception

        End Try

        DataGridView1.Rows.Clear()
        ' Rows 0 to 3 get codes "0", "1", "3" and "4"; no row carries "2".
        DataGridView1.Rows.Add(4)
        DataGridView1.Rows(0).Cells("code").Value = "0"
        DataGridView1.Rows(1).Cells("code").Value = "1"
        DataGridView1.Rows(2).Cells("code").Value = "3"
        DataGridView1.Rows(3).Cells("code").Value = "4"


        ' Descriptions _0310 to _0313 follow the same row order as the codes above, so changing
        ' one list means changing both.
        DataGridView1.Rows(0).Cells("type").Value = GetMsgByCode_Lang("_0310", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(1).Cells("type").Value = GetMsgByCode_Lang("_0311", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(2).Cells("type").Value = GetMsgByCode_Lang("_0312", GetRegKey("Software\Lordabex\AWS\Config", "language"))
        DataGridView1.Rows(3).Cells("type").Value = GetMsgByCode_Lang("_0313", GetRegKey("Software\Lordabex\AWS\Config", "language"))

        ' Single full-row selection keeps CurrentRow on the one highlighted row that the button
        ' and double-click handlers read.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False

    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        frmWMOCode.txtWind.Text = DataGridView1.CurrentRow.Cells("code").Value
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' CurrentRow is Nothing if the grid has no current row, so this line relies on the four
        ' rows added at load.
        frmWMOCode.txtWind.Text = DataGridView1.CurrentRow.Cells("code").Value
        Close()
       
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as pressing Button1.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        frmWMOCode.txtWind.Text = DataGridView1.CurrentRow.Cells("code").Value
        Close()

    End Sub

    Private Sub DataGridView1_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub


    ''' <summary>
    ''' Resource errors are swallowed, so the designer captions remain.
    ''' </summary>
    Private Sub setToEnglish()
        Try

            Me.Text = My.Resources.RsrcfrmIW1Eng.text


            Button1.Text = My.Resources.RsrcfrmIW1Eng.Button1

        Catch ex As Exception

        End Try
    End Sub


    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmIW1Farsi.text
 
            Button1.Text = My.Resources.RsrcfrmIW1Farsi.Button1

        Catch ex As Exception

        End Try
    End Sub

End Class
