Option Compare Text

''' <summary>
''' Present-weather picker for METAR: one picture per code of the w'w' group. A double-click
''' appends the code to MetarFrmptr.txtPhenomena; an intensity or proximity sign starts a new group.
''' </summary>
Public Class frmMetarHazer
    Dim pic(32) As PictureBox
    ''' <summary>
    ''' Code N sits at pic(N) with the image resource "_Nm".
    ''' </summary>
    Public Shared ReadOnly Codes() As String = {"", "-", "+", "VC", "MI", "BC", "PR", "DR", "BL", "SH", "TS", "FZ", _
        "DZ", "RA", "SN", "SG", "IC", "PL", "GR", "GS", "UP", "BR", "FG", "FU", "VA", "DU", "SA", "HZ", "PO", "SQ", "FC", "SS", "DS"}

    Private Sub _KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub frmMetarHazer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Me.Text = "Present weather"
            Else
                Me.Text = "پدیده هوای حاضر"
            End If
        Catch ex As Exception
        End Try
        If pic(1) IsNot Nothing Then Exit Sub
        For i = 1 To 32
            pic(i) = New PictureBox
            With pic(i)
                .Tag = Codes(i)
                .Width = 55
                .Height = 50
                .Left = 5 + ((i - 1) Mod 8) * 60
                .Top = 5 + ((i - 1) \ 8) * 55
                .SizeMode = PictureBoxSizeMode.CenterImage
                .BorderStyle = BorderStyle.FixedSingle
                .BackColor = Color.LightGray
                Try
                    .Image = My.Resources.ResourceManager.GetObject("_" & i & "m")
                Catch ex As Exception
                End Try
                If .Image Is Nothing Then
                    Dim lbl As New Label With {.Text = Codes(i), .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Tag = Codes(i)}
                    .Controls.Add(lbl)
                    AddHandler lbl.Click, AddressOf _pic_Click
                    AddHandler lbl.DoubleClick, AddressOf _pic_Double_Click
                End If
            End With
            ToolTip1.SetToolTip(pic(i), Codes(i))
            Controls.Add(pic(i))
            AddHandler pic(i).Click, AddressOf _pic_Click
            AddHandler pic(i).DoubleClick, AddressOf _pic_Double_Click
        Next
        ClientSize = New Size(8 * 60 + 5, 4 * 55 + 5)
    End Sub

    Private Sub Pgray()
        For i = 1 To 32
            pic(i).BackColor = Color.LightGray
        Next
    End Sub

    Private Function _picOf(ByVal sender As Object) As PictureBox
        If TypeOf sender Is PictureBox Then Return sender
        Return CType(sender, Control).Parent
    End Function

    Private Sub _pic_Click(ByVal sender As Object, ByVal e As EventArgs)
        Pgray()
        _picOf(sender).BackColor = Color.Blue
    End Sub

    Private Sub _pic_Double_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim _pic As PictureBox = _picOf(sender)
        _pic.BackColor = Color.Blue
        mdlConfig.MetarFrmptr.txtPhenomena.Text = _append(mdlConfig.MetarFrmptr.txtPhenomena.Text, _pic.Tag)
    End Sub

    ''' <summary>
    ''' Adds a code to the w'w' text: a sign, or a code after a complete group, opens a new group.
    ''' </summary>
    Public Shared Function _append(ByVal text As String, ByVal code As String) As String
        text = RTrim(text)
        If text = "" Then Return code
        Dim last As String = text.Substring(text.LastIndexOf(" ") + 1)
        If code = "-" Or code = "+" Or code = "VC" Or last = "" Then Return text & " " & code
        If last = "-" Or last = "+" Or last = "VC" Then Return text & code
        ' A descriptor (or a precipitation code after another) continues the group; other codes start one.
        If Array.IndexOf(Codes, code) <= 20 AndAlso Array.IndexOf(Codes, code) >= 12 AndAlso _chk_group(last) Then
            Dim lastCode As String = last.Substring(last.Length - 2)
            If Array.IndexOf(Codes, lastCode) >= 4 AndAlso Array.IndexOf(Codes, lastCode) <= 20 Then Return text & code
        End If
        Return text & " " & code
    End Function

    ''' <summary>
    ''' True when every space-separated group of the text is a valid w'w' group (at most three),
    ''' or the text is empty.
    ''' </summary>
    Public Shared Function _chk_result(ByVal result As String) As Boolean
        Dim groups() As String = Split(Trim(result), " ")
        If Trim(result) = "" Then Return True
        If groups.Length > 3 Then Return False
        For Each g As String In groups
            If g = "" Then Continue For
            If g = "NSW" Then Continue For
            If Not _chk_group(g) Then Return False
        Next
        Return True
    End Function

    Private Shared Function _chk_group(ByVal g As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(g, _
            "^(\+|-|VC)?(MI|BC|PR|DR|BL|SH|TS|FZ)?(DZ|RA|SN|SG|IC|PL|GR|GS|UP|BR|FG|FU|VA|DU|SA|HZ|PO|SQ|FC|SS|DS)*$", _
            System.Text.RegularExpressions.RegexOptions.IgnoreCase) _
            AndAlso System.Text.RegularExpressions.Regex.Replace(g, "^(\+|-|VC)", "") <> ""
    End Function

End Class
