' Shows a single row of ten image tiles numbered 0 to 9 and lets the user pick one. A click only
' moves the blue highlight. A double-click writes the tile's digit into txtPastWeather2 on
' frmSynopptr and closes the form. Load sets the caption by language, fills the tooltip texts, and
' then creates and lays out the tiles.
Option Compare Text

Public Class frmGozashte2
    ''' <summary>
    ''' Slots 1 to 10 hold the tiles, with digit d at index d + 1, so each tile's tag is also its
    ''' index into both arrays.
    ''' </summary>
    Private pic(10) As PictureBox
    Private array_picmessage(10) As String
    ''' <summary>
    ''' Index of the highlighted tile; it starts at 1 so the first click resets an existing tile.
    ''' </summary>
    Private temp As Integer = 1
    Private Sub _KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub
    Private Sub frmGozashte2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'تغییر زبان
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If

        Catch ex As Exception

        End Try

        ToolTip1.Active = True
        '------پر کردن آرایه مقادیر پیام تول تیپ عکس ها -----
        If pic(0) Is Nothing Then
            ' Message slot d + 1 begins with digit d, which the double-click handler later
            ' extracts.
            array_picmessage(1) = "0" & vbCrLf & GetMsgByCode_Lang("_0180", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(2) = "1" & vbCrLf & GetMsgByCode_Lang("_0181", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(3) = "2" & vbCrLf & GetMsgByCode_Lang("_0182", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(4) = "3" & vbCrLf & GetMsgByCode_Lang("_0183", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(5) = "4" & vbCrLf & GetMsgByCode_Lang("_0184", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(6) = "5" & vbCrLf & GetMsgByCode_Lang("_0185", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(7) = "6" & vbCrLf & GetMsgByCode_Lang("_0186", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(8) = "7" & vbCrLf & GetMsgByCode_Lang("_0187", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(9) = "8" & vbCrLf & GetMsgByCode_Lang("_0188", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(10) = "9" & vbCrLf & GetMsgByCode_Lang("_0189", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))

            Dim start As Integer
            ' Tiles are created and wired up first, then sized and placed in the next loop.
            For i As Integer = 1 To 10
                pic(i) = New PictureBox
                Me.Controls.Add(pic(i))
                pic(i).Tag = i
                AddHandler pic(i).MouseEnter, AddressOf PMouseEnter
                AddHandler pic(i).Click, AddressOf PClick
                AddHandler pic(i).DoubleClick, AddressOf PDoubleClick
            Next
            start = 20
            ' Column i has its number label directly on the form at x = 75 * i, with tile pic(i +
            ' 1) below it.
            For i As Integer = 0 To 9
                Dim lbl As New Label
                With lbl
                    .Text = i.ToString
                    .Left = 75 * i
                    .Width = 75

                    .Top = 0
                    .Height = start
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                Me.Controls.Add(lbl)



                With pic(i + 1)
                    .SizeMode = PictureBoxSizeMode.Zoom
                    .Width = 75 : .Height = 75
                    .Image = CType(My.Resources.ResourceManager.GetObject("W" & CStr(i)), Image)
                    .Left = i * .Width : .Top = start
                    .BorderStyle = BorderStyle.FixedSingle
                    .BackColor = Color.LightGray
                End With
            Next

            Me.Width = Me.Width + (pic(1).Width * 10 - Me.ClientSize.Width)
            ' The client area becomes 750 wide and 20 + 75 = 95 high: one label row plus one tile
            ' row.
            Me.Height = Me.Height + (start + pic(1).Height - Me.ClientSize.Height)
        End If
    End Sub

    Private Sub PMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim index As Integer = CInt(sender.tag)
        ' No offset is needed here, because the tag indexes the message array directly.
        ToolTip1.SetToolTip(pic(index), array_picmessage(index))
    End Sub

    Private Sub PClick(ByVal sender As Object, ByVal e As System.EventArgs)


        ' Restores the previous tile so only one tile stays blue.
        pic(temp).BackColor = Color.LightGray

        Dim index As Integer = CInt(sender.tag)
        pic(index).BackColor = Color.Blue
        temp = index
    End Sub

    Private Sub PDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Every tile is reset first, so the highlight left by the Click that comes before a
        ' DoubleClick is cleared too.
        For i As Integer = 1 To 10
            pic(i).BackColor = Color.LightGray
        Next

        Dim index As Integer = CInt(sender.tag)
        pic(index).BackColor = Color.Blue

        ' The first character of the message is the digit: tag 4 holds "3" & vbCrLf & ..., so "3"
        ' is written; Replace removes any double-quote characters.
        frmSynopptr.txtPastWeather2.Text = Replace(Mid(array_picmessage(index), 1, 1), """", "")
        Me.Close()
    End Sub
#Region "تغییر زبان"

    Private Sub setToEnglish()
        ' Failures are ignored and the current caption stays.
        Try
            Me.Text = My.Resources.RsrcfrmGozashte2Eng.text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub setToFarsi()

        Try
            Me.Text = My.Resources.RsrcfrmGozashte2Farsi.text
        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
