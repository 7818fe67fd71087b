' Shows a modal picker with two rows of ten image tiles numbered 0 to 9, and each row keeps its
' own single selection. Load sets the caption from the language value in the registry and fills
' the tooltip texts. It builds the headings, panels, tiles and buttons in code only while pic(0)
' is still Nothing, so a reused instance keeps its controls. Hovering a tile sets its tooltip, and
' clicking it moves the blue highlight within its row. The caller reads temp1 and temp2 after the
' OK or Cancel button closes the dialog.
Option Compare Text

Public Class frmGozashte1

    Private pic(19) As PictureBox
    Private lbl(19) As Label
    Private array_picmessage(9) As String
    ''' <summary>
    ''' Upper-row choice as a tile index from 0 to 9, or -1 when nothing is chosen; -1 is used
    ''' because 0 is a valid tile.
    ''' </summary>
    Public temp1 As Integer = -1                                'قبلی
    ''' <summary>
    ''' Lower-row choice as a tile index from 10 to 19, or -1; subtract 10 to get the digit shown on
    ''' the tile.
    ''' </summary>
    Public temp2 As Integer = -1                                'بعدی

    Private Sub _KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape ends the dialog with the same Cancel result as the Cancel button.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub
    Private Sub frmGozashte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'تغییر زبان
        Try
            ' Any exception while picking the caption is swallowed, so the form keeps its designer
            ' caption.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If

        Catch ex As Exception

        End Try

        ' Reset on every Load so each showing starts with no selection recorded.
        temp1 = -1 : temp2 = -1
        ToolTip1.Active = True
        '------پر کردن آرایه مقادیر پیام تول تیپ عکس ها -----

        If pic(0) Is Nothing Then
            ' Each tooltip text is the digit, a line break, then the localized message _0180 to
            ' _0189 for that digit.
            array_picmessage(0) = "0" & vbCrLf & GetMsgByCode_Lang("_0180", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(1) = "1" & vbCrLf & GetMsgByCode_Lang("_0181", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(2) = "2" & vbCrLf & GetMsgByCode_Lang("_0182", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(3) = "3" & vbCrLf & GetMsgByCode_Lang("_0183", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(4) = "4" & vbCrLf & GetMsgByCode_Lang("_0184", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(5) = "5" & vbCrLf & GetMsgByCode_Lang("_0185", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(6) = "6" & vbCrLf & GetMsgByCode_Lang("_0186", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(7) = "7" & vbCrLf & GetMsgByCode_Lang("_0187", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(8) = "8" & vbCrLf & GetMsgByCode_Lang("_0188", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
            array_picmessage(9) = "9" & vbCrLf & GetMsgByCode_Lang("_0189", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))


            Dim lbl1 As Label
            Dim pnllbl1, pnlpic1 As Panel
            ' Height of every heading and number label, and also the vertical offset of each tile
            ' below its number label.
            Dim start As Integer = 20

            'بالای فرم ساعت اولیه (گذشته ۱) به لاتین و فارسی باید قرار گیرد
            lbl1 = New Label
            With lbl1
                .Text = GetMsgByCode_Lang("_0083", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
                .TextAlign = ContentAlignment.MiddleCenter
                .Height = start
                .Dock = DockStyle.Top
            End With
            Me.Controls.Add(lbl1)

            ' The height of 20 + 55 + 20 = 95 fits a 20-pixel number label above a 75-pixel tile.
            pnllbl1 = New Panel
            With pnllbl1
                .Height = start + 55 + 20
                .Dock = DockStyle.Top
            End With
            Me.Controls.Add(pnllbl1)
            ' Top-docked controls stack in reverse z-order, so calling BringToFront on each later
            ' control places it below the earlier ones: heading, upper panel, second heading,
            ' lower panel.
            pnllbl1.BringToFront()

            lbl1 = New Label
            With lbl1
                .Text = GetMsgByCode_Lang("_0082", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))
                .TextAlign = ContentAlignment.MiddleCenter
                .Height = start
                .Dock = DockStyle.Top
            End With
            Me.Controls.Add(lbl1)
            lbl1.BringToFront()

            pnlpic1 = New Panel
            With pnlpic1
                .Height = start + 55 + 20
                .Dock = DockStyle.Top
            End With
            Me.Controls.Add(pnlpic1)
            pnlpic1.BringToFront()
            ' Each pass builds one column in both rows at x = 75 * i, with tile i in the upper
            ' panel and tile i + 10 in the lower one, both showing resource image "W" & i.
            For i As Integer = 0 To 9
                lbl(i) = New Label
                With lbl(i)
                    .Text = CStr(i)
                    .Left = 75 * i
                    .Width = 75
                    .Top = 0
                    .Height = start
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                pnllbl1.Controls.Add(lbl(i))

                pic(i) = New PictureBox
                With pic(i)
                    ' Tag holds the array index, so the shared handlers can find both pic and lbl
                    ' from the sender.
                    .Tag = i
                    .SizeMode = PictureBoxSizeMode.Zoom
                    .Width = 75 : .Height = 75
                    .Image = CType(My.Resources.ResourceManager.GetObject("W" & CStr(i)), Image)
                    .Left = i * .Width : .Top = start
                    .BorderStyle = BorderStyle.FixedSingle
                    .BackColor = Color.LightGray
                End With
                pnllbl1.Controls.Add(pic(i))


                AddHandler pic(i).MouseEnter, AddressOf PMouseEnter
                ' The upper row gets PClick1 and the lower row gets PClick2, so the two rows keep
                ' separate selections.
                AddHandler pic(i).Click, AddressOf PClick1


                lbl(i + 10) = New Label
                With lbl(i + 10)
                    .Text = CStr(i)
                    .Left = 75 * i
                    .Width = 75
                    .Top = 0
                    .Height = start
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                pnlpic1.Controls.Add(lbl(i + 10))

                pic(i + 10) = New PictureBox
                With pic(i + 10)
                    .Tag = i + 10
                    .SizeMode = PictureBoxSizeMode.Zoom
                    .Width = 75 : .Height = 75
                    .Image = CType(My.Resources.ResourceManager.GetObject("W" & CStr(i)), Image)
                    .Left = i * .Width : .Top = start
                    .BorderStyle = BorderStyle.FixedSingle
                    .BackColor = Color.LightGray
                End With
                pnlpic1.Controls.Add(pic(i + 10))

                AddHandler pic(i + 10).MouseEnter, AddressOf PMouseEnter
                AddHandler pic(i + 10).Click, AddressOf PClick2
            Next

            Dim btn As New Button
            With btn
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    .Text = "OK"
                Else
                    .Text = "تائید"
                End If
                ' Two bands of 20 + 95 = 115 pixels each give 230, and the button sits 6 pixels
                ' below them.
                .Top = (start + pnllbl1.Height) * 2 + 6
                .Left = 120
                .Width = 100
                .DialogResult = DialogResult.OK
            End With
            Me.Controls.Add(btn)

            Dim btn1 As New Button
            With btn1
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    .Text = "Cancel"
                Else
                    .Text = "انصراف"
                End If
                .Top = (start + pnllbl1.Height) * 2 + 6
                .Left = 10
                .Width = 100
                .DialogResult = DialogResult.Cancel
            End With
            Me.Controls.Add(btn1)


            ' Adding the gap between the wanted and current client size makes the client area
            ' exactly ten tiles wide (750) and tall enough for both bands, the button and a
            ' 12-pixel margin.
            Me.Width = Me.Width + (pic(1).Width * 10 - Me.ClientSize.Width)
            Me.Height = Me.Height + ((start + pnllbl1.Height) * 2 + btn.Height + 12 - Me.ClientSize.Height)
        End If
    End Sub
    Private Sub PMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mod 10 gives both rows the same messages: tag 13 shows message 3, the same as tag 3.
        Dim index As Integer = CInt(sender.tag)
        ToolTip1.SetToolTip(pic(index), array_picmessage(index Mod 10))
    End Sub
    Private Sub PClick1(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only one tile per row stays blue, so the previous upper-row tile and its number label
        ' are restored first.
        If Not temp1 = -1 Then
            pic(temp1).BackColor = Color.LightGray
            lbl(temp1).BackColor = Color.Transparent
        End If
        Dim index As Integer = CInt(sender.tag)
        pic(index).BackColor = Color.Blue
        ' Labels and tiles share indices, so the number above the tile is highlighted with it.
        lbl(index).BackColor = Color.Blue
        temp1 = index
    End Sub

    Private Sub PClick2(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same as the upper row, but for indices 10 to 19, tracked in temp2.
        If Not temp2 = -1 Then
            pic(temp2).BackColor = Color.LightGray
            lbl(temp2).BackColor = Color.Transparent
        End If
        Dim index As Integer = CInt(sender.tag)
        pic(index).BackColor = Color.Blue
        lbl(index).BackColor = Color.Blue
        temp2 = index
    End Sub

#Region "تغییر زبان"

    Private Sub setToEnglish()
        ' Failures are ignored and the current caption stays.
        Try
            Me.Text = My.Resources.RsrcfrmGozashte1Eng.text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub setToFarsi()

        Try
            Me.Text = My.Resources.RsrcfrmGozashte1Farsi.text
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
