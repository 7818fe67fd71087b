Option Compare Text
Option Explicit On

Public Class frmRunWayAddRemove

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Joins the text and both combo selections with no separator between them, and duplicate
        ' entries are allowed.
        List.Items.Add(TextBox1.Text & ComboBox1.SelectedItem & ComboBox2.SelectedItem)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim ss As String = "" 'RunWayNum
            Dim za As Long
            ' MsgBox returns 6 for Yes, so any other answer leaves without saving.
            za = MsgBox("are you sure you want save this?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If za <> 6 Then Exit Sub
            If za = 6 Then
                For i = 0 To List.Items.Count - 1
                    ' Each item is prefixed with "|", so items A and B save as "|A|B", and the
                    ' load step skips the leading empty piece.
                    ss = ss & "|" & List.Items(i).ToString
                Next i
            End If
            ' An empty list stores an empty value, which the load step reads back as no items.
            If ss = vbNullString Then
                SetRegKey("Software\Lordabex\AWS\Config", "RunWayNum", "")
            Else
                SetRegKey("Software\Lordabex\AWS\Config", "RunWayNum", ss)
            End If
            MsgBox("saved successfully") 'Save done
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        List.Items.Remove(List.SelectedItem)
    End Sub

    ''' <summary>
    ''' Holds the pieces split from the stored value on the last load.
    ''' </summary>
    Public NameArray() As String
    Private Sub frmRunWayAddRemove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting index 1 needs at least two items in each combo; this sits outside the Try.
        ComboBox1.SelectedIndex = 1
        ComboBox2.SelectedIndex = 1
        Try
            List.Items.Clear()
        Catch ex As Exception
        End Try

        Try
            ' Splitting "|A|B" gives "", "A", "B", so only the non-empty pieces become list items.
            NameArray = Split(CStr(GetRegKey("Software\Lordabex\AWS\Config", "RunWayNum")), "|")
            For i = 0 To NameArray.Count - 1
                If NameArray(i) = "" Then

                Else
                    List.Items.Add(NameArray(i))
                End If
            Next i
        Catch ex As Exception
        End Try

    End Sub
End Class
