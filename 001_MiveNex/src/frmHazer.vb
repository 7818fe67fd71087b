' Shows a 10 by 10 grid of pictures for the two-digit codes 00 to 99 and lets the user pick one
' for frmSynopptr. On Load the form fills array_picmessage and pic in the same 1-to-100 slot
' order, lays out the boxes under row and column header labels, and wires each box to shared
' hover, click and double-click handlers. Hovering shows the code and its localized text as a
' tooltip, and a single click only moves the blue highlight. A double-click runs _check against
' the visibility, cloud amount, wind speed and humidity already entered on frmSynopptr. On success
' it writes the code into frmSynopptr.txtPresentWeather and closes the form; otherwise a message
' explains the conflict and the form stays open. Option Compare Text makes every string comparison
' in the file ignore case.
Option Compare Text
Public Class frmHazer
    ''' <summary>
    ''' Slot 0 is never filled; slots 1 to 100 hold the grid boxes, and each box's Tag equals its
    ''' slot, so slot n shows code n - 1.
    ''' </summary>
    Dim pic(100) As PictureBox
    ''' <summary>
    ''' Uses the same 1-to-100 slots as pic: each entry is the two-digit code, a line break, then
    ''' the localized text, and later code reads the code back from the first characters.
    ''' </summary>
    Dim array_picmessage(100) As String
    ''' <summary>
    ''' Slot of the box last highlighted by a single click; it starts at 1, so the first click just
    ''' re-greys box 1.
    ''' </summary>
    Dim temp As Integer = 1
    ''' <summary>
    ''' Sets the title by language, then builds the messages, the boxes, the header labels and the
    ''' final form size, in that order.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any stored value other than English, in any letter case, selects Farsi; if the
            ' registry read throws, neither title is set and loading continues.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception
        End Try
        ToolTip1.Active = True
        ' pic(0) is never assigned because the boxes start at slot 1, so this block runs on every
        ' Load.
        If pic(0) Is Nothing Then
            ' Entry n gets code n - 1 and message key _0206 plus n - 1, e.g. entry 1 is 00 with
            ' _0206 and entry 100 is 99 with _0305; the language is read again from the registry
            ' for each entry.
            array_picmessage(1) = "00" & vbNewLine & GetMsgByCode_Lang("_0206", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(2) = "01" & vbNewLine & GetMsgByCode_Lang("_0207", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(3) = "02" & vbNewLine & GetMsgByCode_Lang("_0208", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(4) = "03" & vbNewLine & GetMsgByCode_Lang("_0209", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(5) = "04" & vbNewLine & GetMsgByCode_Lang("_0210", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(6) = "05" & vbNewLine & GetMsgByCode_Lang("_0211", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(7) = "06" & vbNewLine & GetMsgByCode_Lang("_0212", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(8) = "07" & vbNewLine & GetMsgByCode_Lang("_0213", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(9) = "08" & vbNewLine & GetMsgByCode_Lang("_0214", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(10) = "09" & vbNewLine & GetMsgByCode_Lang("_0215", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(11) = "10" & vbNewLine & GetMsgByCode_Lang("_0216", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(12) = "11" & vbNewLine & GetMsgByCode_Lang("_0217", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(13) = "12" & vbNewLine & GetMsgByCode_Lang("_0218", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(14) = "13" & vbNewLine & GetMsgByCode_Lang("_0219", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(15) = "14" & vbNewLine & GetMsgByCode_Lang("_0220", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(16) = "15" & vbNewLine & GetMsgByCode_Lang("_0221", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(17) = "16" & vbNewLine & GetMsgByCode_Lang("_0222", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(18) = "17" & vbNewLine & GetMsgByCode_Lang("_0223", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(19) = "18" & vbNewLine & GetMsgByCode_Lang("_0224", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(20) = "19" & vbNewLine & GetMsgByCode_Lang("_0225", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(21) = "20" & vbNewLine & GetMsgByCode_Lang("_0226", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(22) = "21" & vbNewLine & GetMsgByCode_Lang("_0227", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(23) = "22" & vbNewLine & GetMsgByCode_Lang("_0228", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(24) = "23" & vbNewLine & GetMsgByCode_Lang("_0229", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(25) = "24" & vbNewLine & GetMsgByCode_Lang("_0230", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(26) = "25" & vbNewLine & GetMsgByCode_Lang("_0231", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(27) = "26" & vbNewLine & GetMsgByCode_Lang("_0232", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(28) = "27" & vbNewLine & GetMsgByCode_Lang("_0233", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(29) = "28" & vbNewLine & GetMsgByCode_Lang("_0234", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(30) = "29" & vbNewLine & GetMsgByCode_Lang("_0235", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(31) = "30" & vbNewLine & GetMsgByCode_Lang("_0236", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(32) = "31" & vbNewLine & GetMsgByCode_Lang("_0237", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(33) = "32" & vbNewLine & GetMsgByCode_Lang("_0238", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(34) = "33" & vbNewLine & GetMsgByCode_Lang("_0239", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(35) = "34" & vbNewLine & GetMsgByCode_Lang("_0240", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(36) = "35" & vbNewLine & GetMsgByCode_Lang("_0241", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(37) = "36" & vbNewLine & GetMsgByCode_Lang("_0242", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(38) = "37" & vbNewLine & GetMsgByCode_Lang("_0243", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(39) = "38" & vbNewLine & GetMsgByCode_Lang("_0244", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(40) = "39" & vbNewLine & GetMsgByCode_Lang("_0245", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(41) = "40" & vbNewLine & GetMsgByCode_Lang("_0246", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(42) = "41" & vbNewLine & GetMsgByCode_Lang("_0247", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(43) = "42" & vbNewLine & GetMsgByCode_Lang("_0248", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(44) = "43" & vbNewLine & GetMsgByCode_Lang("_0249", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(45) = "44" & vbNewLine & GetMsgByCode_Lang("_0250", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(46) = "45" & vbNewLine & GetMsgByCode_Lang("_0251", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(47) = "46" & vbNewLine & GetMsgByCode_Lang("_0252", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(48) = "47" & vbNewLine & GetMsgByCode_Lang("_0253", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(49) = "48" & vbNewLine & GetMsgByCode_Lang("_0254", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(50) = "49" & vbNewLine & GetMsgByCode_Lang("_0255", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(51) = "50" & vbNewLine & GetMsgByCode_Lang("_0256", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(52) = "51" & vbNewLine & GetMsgByCode_Lang("_0257", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(53) = "52" & vbNewLine & GetMsgByCode_Lang("_0258", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(54) = "53" & vbNewLine & GetMsgByCode_Lang("_0259", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(55) = "54" & vbNewLine & GetMsgByCode_Lang("_0260", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(56) = "55" & vbNewLine & GetMsgByCode_Lang("_0261", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(57) = "56" & vbNewLine & GetMsgByCode_Lang("_0262", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(58) = "57" & vbNewLine & GetMsgByCode_Lang("_0263", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(59) = "58" & vbNewLine & GetMsgByCode_Lang("_0264", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(60) = "59" & vbNewLine & GetMsgByCode_Lang("_0265", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(61) = "60" & vbNewLine & GetMsgByCode_Lang("_0266", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(62) = "61" & vbNewLine & GetMsgByCode_Lang("_0267", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(63) = "62" & vbNewLine & GetMsgByCode_Lang("_0268", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(64) = "63" & vbNewLine & GetMsgByCode_Lang("_0269", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(65) = "64" & vbNewLine & GetMsgByCode_Lang("_0270", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(66) = "65" & vbNewLine & GetMsgByCode_Lang("_0271", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(67) = "66" & vbNewLine & GetMsgByCode_Lang("_0272", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(68) = "67" & vbNewLine & GetMsgByCode_Lang("_0273", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(69) = "68" & vbNewLine & GetMsgByCode_Lang("_0274", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(70) = "69" & vbNewLine & GetMsgByCode_Lang("_0275", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(71) = "70" & vbNewLine & GetMsgByCode_Lang("_0276", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(72) = "71" & vbNewLine & GetMsgByCode_Lang("_0277", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(73) = "72" & vbNewLine & GetMsgByCode_Lang("_0278", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(74) = "73" & vbNewLine & GetMsgByCode_Lang("_0279", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(75) = "74" & vbNewLine & GetMsgByCode_Lang("_0280", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(76) = "75" & vbNewLine & GetMsgByCode_Lang("_0281", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(77) = "76" & vbNewLine & GetMsgByCode_Lang("_0282", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(78) = "77" & vbNewLine & GetMsgByCode_Lang("_0283", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(79) = "78" & vbNewLine & GetMsgByCode_Lang("_0284", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(80) = "79" & vbNewLine & GetMsgByCode_Lang("_0285", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(81) = "80" & vbNewLine & GetMsgByCode_Lang("_0286", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(82) = "81" & vbNewLine & GetMsgByCode_Lang("_0287", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(83) = "82" & vbNewLine & GetMsgByCode_Lang("_0288", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(84) = "83" & vbNewLine & GetMsgByCode_Lang("_0289", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(85) = "84" & vbNewLine & GetMsgByCode_Lang("_0290", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(86) = "85" & vbNewLine & GetMsgByCode_Lang("_0291", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(87) = "86" & vbNewLine & GetMsgByCode_Lang("_0292", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(88) = "87" & vbNewLine & GetMsgByCode_Lang("_0293", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(89) = "88" & vbNewLine & GetMsgByCode_Lang("_0294", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(90) = "89" & vbNewLine & GetMsgByCode_Lang("_0295", GetRegKey("Software\Lordabex\AWS\Config", "language"))

            array_picmessage(91) = "90" & vbNewLine & GetMsgByCode_Lang("_0296", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(92) = "91" & vbNewLine & GetMsgByCode_Lang("_0297", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(93) = "92" & vbNewLine & GetMsgByCode_Lang("_0298", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(94) = "93" & vbNewLine & GetMsgByCode_Lang("_0299", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(95) = "94" & vbNewLine & GetMsgByCode_Lang("_0300", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(96) = "95" & vbNewLine & GetMsgByCode_Lang("_0301", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(97) = "96" & vbNewLine & GetMsgByCode_Lang("_0302", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(98) = "97" & vbNewLine & GetMsgByCode_Lang("_0303", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(99) = "98" & vbNewLine & GetMsgByCode_Lang("_0304", GetRegKey("Software\Lordabex\AWS\Config", "language"))
            array_picmessage(100) = "99" & vbNewLine & GetMsgByCode_Lang("_0305", GetRegKey("Software\Lordabex\AWS\Config", "language"))


            ' Each box's Tag is set to its slot so the shared handlers can find the box and its
            ' message from the sender alone.
            For i = 1 To 100
                pic(i) = New PictureBox
                Me.Controls.Add(pic(i))
                pic(i).Tag = i
                AddHandler pic(i).MouseEnter, AddressOf PMouseEnter
                AddHandler pic(i).Click, AddressOf PClick
                AddHandler pic(i).DoubleClick, AddressOf PDoubleClick
            Next

            ' This local Height hides the form's Height property, which is why the resize below
            ' must write Me.Height; it is the 20-pixel width of the header strips.
            Dim Height As Integer = 20
            Dim ctlLabel As Label
            ' Row i of the grid holds codes i*10 to i*10+9, and each pass adds one column header,
            ' one row header and the ten boxes of that row.
            For i = 0 To 9
                ctlLabel = New Label
                With ctlLabel
                    ' Column headers 0 to 9 run across the top, shifted right past the 20-pixel
                    ' row-header strip.
                    .Text = i
                    .Left = i * 65 + Height
                    .Width = 65
                    .Top = 0
                    .Height = Height
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                Controls.Add(ctlLabel)

                ' Row headers 0, 10, ..., 90 run down the left side, so a box's code is its row
                ' label plus its column label.
                ctlLabel = New Label
                With ctlLabel
                    .Text = i * 10
                    .Left = 0
                    .Width = Height
                    .Top = i * 65 + Height
                    .Height = 65
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                Controls.Add(ctlLabel)

                For j = 0 To 9
                    ' For example i = 4 and j = 5 gives pic(46), image _45 and tooltip 45, the box
                    ' under row label 40 and column label 5.
                    With pic(i * 10 + j + 1)
                        .SizeMode = PictureBoxSizeMode.Zoom
                        .Width = 65
                        .Height = 65
                        ' The image is looked up by resource name; ResourceManager.GetObject
                        ' returns Nothing for a missing name, which leaves that box blank.
                        .Image = My.Resources.ResourceManager.GetObject("_" & i * 10 + j)
                        .Left = Height + j * .Width
                        .Top = Height + i * .Height
                        .BorderStyle = BorderStyle.FixedSingle
                        .BackColor = Color.LightGray
                    End With
                Next
            Next
            ' Grows the form by the gap between the client area and 10 boxes of 65 pixels plus the
            ' 20-pixel strip, so the client area ends up 670 pixels wide and high whatever the
            ' border size.
            Width = Me.Width + (pic(1).Width * 10 - ClientSize.Width + Height)
            Me.Height = Me.Height + (pic(1).Height * 10 - ClientSize.Height + Height)

        End If

    End Sub

    ''' <summary>
    ''' The tooltip is attached on hover rather than at load, taking the text from the entry whose
    ''' slot matches the sender's Tag.
    ''' </summary>
    Private Sub PMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim index As Integer = sender.tag
        Me.ToolTip1.SetToolTip(pic(index), array_picmessage(index))
    End Sub

    ''' <summary>
    ''' Greys the previously highlighted box, highlights the clicked one and remembers its slot for
    ''' the next click.
    ''' </summary>
    Private Sub PClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.pic(temp).BackColor = Color.LightGray

        Dim index As Integer = sender.tag
        Me.pic(index).BackColor = Color.Blue
        temp = index
    End Sub
   ''' <summary>
   ''' Returns True when the code in entry index agrees with the fields on frmSynopptr; otherwise it
   ''' shows a localized message and returns False. The checks run in a fixed order and the first
   ''' one that fails ends the call.
   ''' </summary>
   Private Function _check(ByVal index As Integer) As Boolean
        ' An exception reaching the outer Catch ends the function without a Return, so it yields
        ' False and the choice is refused without a message.
        Try
            ' Stays -1 when the visibility text cannot be converted, and because every visibility
            ' test below checks for values at or above a limit, a missing visibility never causes
            ' a rejection.
            Dim Vis As Integer = -1

            Try
                Vis = frmSynopptr.txtHorizontalVisibility.Text.Trim
                ' An m unit leaves the value in metres; Km scales it, e.g. 3 Km becomes 3000, so
                ' all limits below are in metres.
                If frmSynopptr.CmbVisibility.SelectedItem = "m" Then
                ElseIf frmSynopptr.CmbVisibility.SelectedItem = "Km" Then

                    Vis = Vis * 1000
                End If
            Catch ex As Exception
            End Try

            If frmSynopptr.comboCloudAmount.Text = "0" Then
                ' Mid takes the two digits plus the first character of the line break, Replace
                ' removes any double quote, and Val stops at the first non-digit, so 05 followed
                ' by a line break gives 5. With cloud amount 0, codes 03, 14 to 17, 19 and 50
                ' upward are refused.
                If {3, 14, 15, 16, 17, 19}.Contains(Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), ""))) Or (Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), "")) >= 50) Then
                    MsgBox(GetMsgByCode_Lang("_0089", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If
            ' Code 86 is refused when visibility is above 4000 m.
            If (Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), ""))) = 86 Then

                If Not Vis.ToString = "" AndAlso Val(Vis) > 4000 Then
                    MsgBox(GetMsgByCode_Lang("_0090", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If
            ' Codes 30 to 35 need the wind above a unit-dependent limit and visibility under 1000
            ' m.
            If {30, 31, 32, 33, 34, 35}.Contains(Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), ""))) Then
                ' Windunit values 0, 1 and 2 give a limit of 15, and 3 or 4 give 30; e.g. unit 3
                ' with speed 25 is refused because 25 <= 30.
                If Val(frmSynopptr.txtWindSpeed.Text) <= Choose(Val(GetRegKey("Software\Lordabex\AWS\Config", "Windunit")) + 1, 15, 15, 15, 30, 30) Then
                    MsgBox(GetMsgByCode_Lang("_0058", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Return False
                End If
                If Val(Vis) >= 1000 Then
                    MsgBox(GetMsgByCode_Lang("_0088", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If

            ' With cloud amount 9 or a slash, only codes 06, 43, 45, 47, 49, 74 and 75 are
            ' accepted.
            If frmSynopptr.comboCloudAmount.Text = "9" Or frmSynopptr.comboCloudAmount.Text = "/" Then
                If Not {6, 43, 45, 47, 49, 74, 75}.Contains(Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), ""))) Then

                    MsgBox(GetMsgByCode_Lang("_0105", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Return False
                End If
            Else
                ' For any other cloud amount, these codes set it to 9. The change happens before
                ' the later checks, so it remains even if one of them then refuses the code.
                If {43, 45, 47, 49, 74, 75}.Contains(Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), ""))) Then
                    frmSynopptr.comboCloudAmount.Text = 9
                ElseIf {6}.Contains(Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), ""))) Then
                    ' 6 is the value of MsgBoxResult.Yes, so cloud amount becomes 9 only if the
                    ' user answers Yes.
                    Dim result As Integer = MsgBox(GetMsgByCode_Lang("_0104", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.YesNo)
                    If result = 6 Then
                        frmSynopptr.comboCloudAmount.Text = 9
                    End If
                End If
            End If
            ' This check has its own Try, so an exception here is logged and checking goes on with
            ' the next rule.
            Try
                If Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), "")) = 5 Then

                    ' Code 05 is refused when humidity is 80 or more or visibility is 10000 m or
                    ' more; an empty humidity field skips the humidity half.
                    If (Not frmSynopptr.txtRelativeHumidity.Text.Trim = "" AndAlso Val(frmSynopptr.txtRelativeHumidity.Text) >= 80) OrElse
                    (Not Vis.ToString = "" AndAlso Val(Vis) >= 10000) Then

                        MsgBox(GetMsgByCode_Lang("_0106", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Return False
                    End If
                End If
            Catch ex As Exception
                WriteLog("padide err = " & ex.Message)
            End Try

            ' Code 10 is the reverse of code 05 for humidity: it is refused when humidity is below
            ' 80, or when visibility is 10000 m or more.
            If Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), "")) = 10 Then
                If (Not frmSynopptr.txtRelativeHumidity.Text.Trim = "" AndAlso Val(frmSynopptr.txtRelativeHumidity.Text) < 80) OrElse
                (Not Vis.ToString = "" AndAlso Val(Vis) >= 10000) Then

                    MsgBox(GetMsgByCode_Lang("_0107", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If

            ' Codes 06 and 07 are refused when visibility is 10000 m or more.
            If {6, 7}.Contains(Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), ""))) AndAlso Not Vis.ToString = "" AndAlso Val(Vis) >= 10000 Then
                MsgBox(GetMsgByCode_Lang("_0091", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Return False
            End If

            ' These codes only trigger an information message; the code is still accepted.
            If {51, 53, 55, 61, 63, 65, 71, 73, 75}.Contains(Val(Replace(Mid(array_picmessage(index), 1, 3), Chr(34), ""))) Then
                MsgBox(GetMsgByCode_Lang("_0566", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If

            Return True
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Clears every highlight instead of relying on temp, highlights the chosen box, and closes the
    ''' form only when _check accepts the code.
    ''' </summary>
    Private Sub PDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        For i = 1 To 100
            Me.pic(i).BorderStyle = BorderStyle.FixedSingle
            Me.pic(i).BackColor = Color.LightGray
        Next

        Dim index As Integer = sender.tag
        Me.pic(index).BackColor = Color.Blue
        ' Mid with length 2 yields the code text with its leading zero, e.g. 05. hazer is set
        ' before _check runs, so it holds the double-clicked code even when _check refuses it.
        hazer = Replace(Mid(array_picmessage(index), 1, 2), Chr(34), "")
        ' On refusal the form stays open with the box still highlighted, so the user can pick
        ' another code.
        If Not _check(index) Then
            Exit Sub
        Else

            ' The two-character text, such as 05, is written rather than its numeric value.
            frmSynopptr.txtPresentWeather.Text = Replace(Mid(array_picmessage(index), 1, 2), Chr(34), "")

        End If
        Me.Close()
    End Sub

   ''' <summary>
   ''' Sets the title from the English resource; if the lookup throws, the title stays unchanged.
   ''' </summary>
   Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmHazerEng.text
        Catch ex As Exception
        End Try
    End Sub

   ''' <summary>
   ''' Sets the title from the Farsi resource; if the lookup throws, the title stays unchanged.
   ''' </summary>
   Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmHazerFarsi.text
        Catch ex As Exception
        End Try
    End Sub

End Class
