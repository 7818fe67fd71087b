' Shows a picker of 20 image tiles in two rows of ten under column headers 0 to 9, with a
' localized tooltip for each tile, and hands the chosen tile's digit to frmSynopptr. Load builds
' the tiles, their messages and two side labels, then resizes the form to fit them. Tile Tag
' values (1 to 20) index both pic and array_picmessage, so the event handlers find their tile and
' message through Tag. A single click only marks a tile and writes its digit. A double click also
' enables or disables frmSynopptr's snow fields by row and closes the form.
Option Compare Text
Public Class frmZamin
    ''' <summary>
    ''' Slots 1 to 20 hold the tiles: 1 to 10 form the top row and 11 to 20 the bottom row; slot 0
    ''' is left empty.
    ''' </summary>
    Dim pic(20) As PictureBox
    ''' <summary>
    ''' Each message starts with the tile's digit, then a line break and one or two localized texts.
    ''' The click handlers read the digit back from the first character.
    ''' </summary>
    Dim array_picmessage(20) As String
    Private Sub frmZamin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Option Compare Text makes this comparison case-insensitive. If the registry read
            ' throws, neither language setter runs and the title keeps its designer value.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setTofarsi()
            End If
        Catch ex As Exception

        End Try

        ToolTip1.Active = True
        Dim num As Integer, TotalNum As Integer
        ' pic(0) is not assigned anywhere in this class, so this test only checks that slot 0 is
        ' still Nothing.
        If pic(0) Is Nothing Then
            ' Entry n describes tile n, so entries 1 to 10 carry digits 0 to 9 for the top row and
            ' entries 11 to 20 repeat 0 to 9 for the bottom row.
            array_picmessage(1) = "0" & vbCrLf & GetMsgByCode_Lang("_0418", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(2) = "1" & vbCrLf & GetMsgByCode_Lang("_0419", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(3) = "2" & vbCrLf & GetMsgByCode_Lang("_0420", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0421", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(4) = "3" & vbCrLf & GetMsgByCode_Lang("_0422", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(5) = "4" & vbCrLf & GetMsgByCode_Lang("_0423", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(6) = "5" & vbCrLf & GetMsgByCode_Lang("_0424", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(7) = "6" & vbCrLf & GetMsgByCode_Lang("_0425", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0426", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(8) = "7" & vbCrLf & GetMsgByCode_Lang("_0427", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0428", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(9) = "8" & vbCrLf & GetMsgByCode_Lang("_0429", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0430", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(10) = "9" & vbCrLf & GetMsgByCode_Lang("_0431", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0432", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(11) = "0" & vbCrLf & GetMsgByCode_Lang("_0433", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(12) = "1" & vbCrLf & GetMsgByCode_Lang("_0434", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0435", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(13) = "2" & vbCrLf & GetMsgByCode_Lang("_0436", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0437", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(14) = "3" & vbCrLf & GetMsgByCode_Lang("_0438", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0439", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(15) = "4" & vbCrLf & GetMsgByCode_Lang("_0440", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0441", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(16) = "5" & vbCrLf & GetMsgByCode_Lang("_0442", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0443", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(17) = "6" & vbCrLf & GetMsgByCode_Lang("_0444", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0445", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(18) = "7" & vbCrLf & GetMsgByCode_Lang("_0446", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0439", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(19) = "8" & vbCrLf & GetMsgByCode_Lang("_0447", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0439", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(20) = "9" & vbCrLf & GetMsgByCode_Lang("_0448", GetRegKey("Software\Lordabex\AWS\Config", "language")) & vbCrLf & GetMsgByCode_Lang("_0449", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            For i As Integer = 1 To 20
                pic(i) = New PictureBox
                Me.Controls.Add(pic(i))
                ' The Tag is the tile's own index, which lets one shared handler set serve all 20
                ' tiles.
                pic(i).Tag = i
                AddHandler pic(i).MouseEnter, AddressOf PMouseEnter
                AddHandler pic(i).Click, AddressOf PClick
                AddHandler pic(i).DoubleClick, AddressOf PDoubleClick
            Next

            'تعيين و ايجاد جمع جزها
            TotalNum = 20
            ' For each digit num, the header label and both tiles share the left edge num * 75, so
            ' column 3 starts at x = 225.
            Dim lbl As Label
            For num = 0 To 9
                lbl = New Label
                With lbl
                    .Text = num
                    .Left = (num) * 75
                    .Width = 75
                    .Top = 0
                    ' Header labels take the top TotalNum (20) pixels, so the grid starts below
                    ' them.
                    .Height = TotalNum
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                Me.Controls.Add(lbl)

                With pic(num + 1)
                    .SizeMode = PictureBoxSizeMode.Zoom
                    .Width = 75
                    .Height = 75
                    'بارگذاري تصوير هر منبع
                    .Image = My.Resources.ResourceManager.GetObject("_" & num & "E")

                    .Left = (num) * .Width
                    .Top = TotalNum
                    .BorderStyle = BorderStyle.FixedSingle
                    .BackColor = Color.LightGray
                End With

                With pic(num + 11)
                    .SizeMode = PictureBoxSizeMode.Zoom
                    .Width = 75
                    .Height = 75
                    'بارگذاري تصوير هر منبع
                    .Image = My.Resources.ResourceManager.GetObject("_" & num & "ee")
                    .Left = (num) * .Width
                    ' The bottom row sits one tile height lower, at 20 + 75 = 95.
                    .Top = TotalNum + .Height
                    .BorderStyle = BorderStyle.FixedSingle
                    .BackColor = Color.LightGray

                End With

            Next

            Dim lblw As Label
            lblw = New Label
            With lblw
                .Text = GetMsgByCode_Lang("_0450", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                ' Both side labels start at x = 750, just right of the ten 75-pixel columns, one
                ' beside each row.
                .Left = pic(1).Width * 10
                .AutoSize = True
                .Top = TotalNum
                .TextAlign = ContentAlignment.MiddleCenter
                .BorderStyle = BorderStyle.FixedSingle
            End With
            Me.Controls.Add(lblw)

            Dim lblw1 As Label
            lblw1 = New Label
            With lblw1
                .Text = GetMsgByCode_Lang("_0417", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                .Left = pic(1).Width * 10
                .AutoSize = True
                .Top = TotalNum + pic(1).Height
                .TextAlign = ContentAlignment.MiddleCenter
                .BorderStyle = BorderStyle.FixedSingle
            End With
            Me.Controls.Add(lblw1)
            Dim w As Integer
            ' While AutoSize is on, each label sizes to its text. Taking the wider of the two,
            ' then fixing both to that width and to a tile's height, gives them a matching column.
            w = Math.Max(lblw.Width, lblw1.Width)
            lblw.AutoSize = False
            lblw.Width = w
            lblw.Height = pic(1).Height
            lblw1.AutoSize = False
            lblw1.Width = w
            lblw1.Height = pic(1).Height
            ' These lines set the client area to 750 + w wide and 150 + 20 = 170 high. For
            ' example, with a 300-wide client and w = 90, Width grows by 750 - 300 + 90 = 540.
            Me.Width = Me.Width + ((pic(1).Width * 10) - Me.ClientSize.Width + w)
            Me.Height = Me.Height + ((pic(1).Height * 2) - Me.ClientSize.Height + TotalNum)
        End If
    End Sub
    Private Sub PMouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Tag holds the tile index 1 to 20, and it picks the tooltip text from the matching
        ' message.
        Dim t As Integer = sender.tag
        ToolTip1.SetToolTip(pic(t), array_picmessage(t))
        ToolTip1.BackColor = Color.Red

    End Sub

    ''' <summary>
    ''' Index of the tile last marked by a click. Its background is reset on the next click.
    ''' </summary>
    Dim temp As Integer = 1
    Private Sub PClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only the previously clicked tile is cleared, so one tile stays blue at a time.
        pic(temp).BackColor = Color.LightGray
        Dim C As Integer
        C = sender.Tag
        pic(C).BackColor = Color.Blue
        ' This takes the message's first character, which is the digit: clicking tile 13 writes
        ' "2".
        frmSynopptr.txtGroundStatus.Text = Replace(Mid(array_picmessage(C), 1, 1), Chr(34), "")
        temp = C
    End Sub

    Private Sub PDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As Integer
        ' Unlike a single click, this resets every tile, not only the last one clicked.
        For x = 1 To 20
            pic(x).BorderStyle = BorderStyle.FixedSingle
            pic(x).BackColor = Color.LightGray
        Next

        Dim C As Integer
        C = sender.tag
        pic(C).BackColor = Color.Blue
        frmSynopptr.txtGroundStatus.Text = Replace(Mid(array_picmessage(C), 1, 1), Chr(34), "")
        ' Tiles 11 to 20 (the bottom row) enable the four snow fields on frmSynopptr, and top-row
        ' tiles disable them.
        frmSynopptr.btnSnowHeight.Enabled = C > 10
        frmSynopptr.txtSnowHeight.Enabled = C > 10
        frmSynopptr.txtSnowHFresh.Enabled = C > 10
        frmSynopptr.btnSnowFresh.Enabled = C > 10
        Me.Close()
    End Sub

    ''' <summary>
    ''' This sets the title from the English resource set. Any error is swallowed, so the designer
    ''' title stays.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmQtwEng.textfrmzamin

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This matches setToEnglish but reads the Farsi resource set. It runs for any language value
    ''' other than English.
    ''' </summary>
    Private Sub setTofarsi()
        Try
            Me.Text = My.Resources.RsrcfrmQtwFarsi.textfrmzamin

        Catch ex As Exception

        End Try
    End Sub

End Class
