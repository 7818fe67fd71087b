' Builds a grid of 32 code tiles from frmMetarHazer.Codes, eight to a row. A click highlights one
' tile. A double-click runs _chk_result on that tile's code against the observed values, and an
' accepted code is passed through frmMetarHazer._append into PresentWeatherString. The caller must
' set the observed-value fields before ShowDialog, because each double-click reads them.
' PresentWeatherString is read after the dialog closes.
Option Compare Text

''' <summary>
''' Present-weather picker for the local routine report. The caller fills the observed values,
''' shows the dialog and reads PresentWeatherString; codes that the given visibility, wind or
''' humidity rule out are refused with a message.
''' </summary>
Public Class frmMetarHazerLocal
    Public Horiz_Visibility As String
    Public VisibilityChanges As String
    Public WindSpeed_mps As String
    Public RelativeHumidity As String
    Public Over10k As Boolean
    ''' <summary>
    ''' Double-clicks append codes here; any value set before showing the dialog is kept.
    ''' </summary>
    Public PresentWeatherString As String
    Dim pic(32) As PictureBox

    Private Sub _KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape (27) cancels the dialog, but any codes already appended stay in
        ' PresentWeatherString, so only DialogResult tells the caller the two cases apart.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub frmMetarHazerLocal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.Text = "Present weather"
                btnOk.Text = "OK"
            End If
        Catch ex As Exception
        End Try
        ' Stops the tiles from being created and added a second time if Load runs again on this
        ' instance.
        If pic(1) IsNot Nothing Then Exit Sub
        For i = 1 To 32
            pic(i) = New PictureBox
            With pic(i)
                .Tag = frmMetarHazer.Codes(i)
                .Width = 55
                .Height = 50
                ' Tile i goes to column (i-1) Mod 8 and row (i-1) \ 8. For example, i = 9 lands at
                ' Left 5, Top 60, the start of the second row.
                .Left = 5 + ((i - 1) Mod 8) * 60
                .Top = 5 + ((i - 1) \ 8) * 55
                .SizeMode = PictureBoxSizeMode.CenterImage
                .BorderStyle = BorderStyle.FixedSingle
                .BackColor = Color.LightGray
                Try
                    ' The resource name follows the tile index. For example, i = 13 (RA) loads
                    ' "_13m". A missing resource leaves Image as Nothing.
                    .Image = My.Resources.ResourceManager.GetObject("_" & i & "m")
                Catch ex As Exception
                End Try
                ' The label has no Tag of its own. _picOf maps its events to the parent tile, so
                ' the tile's Tag supplies the code.
                If .Image Is Nothing Then
                    Dim lbl As New Label With {.Text = frmMetarHazer.Codes(i), .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
                    .Controls.Add(lbl)
                    AddHandler lbl.Click, AddressOf _pic_Click
                    AddHandler lbl.DoubleClick, AddressOf _pic_Double_Click
                End If
            End With
            ToolTip1.SetToolTip(pic(i), frmMetarHazer.Codes(i))
            Controls.Add(pic(i))
            AddHandler pic(i).Click, AddressOf _pic_Click
            AddHandler pic(i).DoubleClick, AddressOf _pic_Double_Click
        Next
    End Sub

    Private Function _picOf(ByVal sender As Object) As PictureBox
        If TypeOf sender Is PictureBox Then Return sender
        Return CType(sender, Control).Parent
    End Function

    Private Sub _pic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For i = 1 To 32
            pic(i).BackColor = Color.LightGray
        Next
        _picOf(sender).BackColor = Color.Blue
    End Sub

    Private Sub _pic_Double_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim _pic As PictureBox = _picOf(sender)
        _pic.BackColor = Color.Blue
        ' Only the rules in _chk_result can refuse a code, and all other codes pass. If
        ' PresentWeatherString starts as Nothing, RTrim in _append turns it into "", so the first
        ' code becomes the whole string.
        If _chk_result(_pic.Tag) Then
            PresentWeatherString = frmMetarHazer._append(PresentWeatherString, _pic.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Checks one code against the observed values: mist needs visibility 1000 to 5000 m, fog
    ''' below 1000 m, haze, smoke, dust and sand at most 5000 m; none of them above 10 km; squall
    ''' needs wind. An empty value skips its rule.
    ''' </summary>
    Private Function _chk_result(ByVal code As String) As Boolean
        Try
            ' A value of -1 means visibility is unknown, so every visibility comparison below is
            ' skipped. Over10k still refuses.
            Dim vis As Double = -1
            If Trim(Horiz_Visibility) <> "" AndAlso IsNumeric(Horiz_Visibility) Then vis = CDbl(Horiz_Visibility)
            Select Case code
                Case "BR"
                    ' Mist outside 1000 to 5000 m is refused. For example, 800 m is refused and
                    ' 5000 m is accepted.
                    If Over10k OrElse (vis >= 0 AndAlso (vis < 1000 Or vis > 5000)) Then Return _refuse()
                    ' Mist is also refused when the relative humidity is below 80, for example 75.
                    If Trim(RelativeHumidity) <> "" AndAlso IsNumeric(RelativeHumidity) AndAlso CDbl(RelativeHumidity) < 80 Then Return _refuse()
                Case "FG"
                    ' Fog is refused at exactly 1000 m and above.
                    If Over10k OrElse (vis >= 1000) Then Return _refuse()
                Case "HZ", "FU", "DU", "SA"
                    ' 5000 m is accepted and 5001 m is refused.
                    If Over10k OrElse (vis > 5000) Then Return _refuse()
                Case "SQ"
                    ' A squall is refused when the wind speed is below 8 m/s, for example 7.5. An
                    ' empty or non-numeric speed skips the check.
                    If Trim(WindSpeed_mps) <> "" AndAlso IsNumeric(WindSpeed_mps) AndAlso CDbl(WindSpeed_mps) < 8 Then Return _refuse()
            End Select
        Catch ex As Exception
            ' After a logged error, the code is still accepted through the Return True below.
            WriteLog("frmMetarHazerLocal: " & ex.Message)
        End Try
        Return True
    End Function

    Private Function _refuse() As Boolean
        ' Returns False so that each rule can refuse with a single Return _refuse().
        MsgBox(GetMsgByCode_Lang("_0112", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Return False
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
