' Shows a dialog where the user builds a present-weather string by picking from 19 picture boxes,
' each tagged with a weather code. Load applies the language from the registry. On its first run
' it also assigns images and tags, greys every box and attaches the shared click handlers. A
' single click highlights one box. A double-click also appends that box's tag to
' PrePresentWeatherString, which callers read after the dialog closes. Escape cancels and the OK
' button closes the form.
Option Compare Text

Public Class frmMetarGozashteLocal

    ''' <summary>
    ''' Accumulated codes with no separator. It starts as Nothing, which VB concatenation treats as
    ''' empty, so double-clicking the SH box and then the RA box yields "SHRA".
    ''' </summary>
    Public PrePresentWeatherString As String

    Private Sub _KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Escape key arrives as character code 27, which matches Keys.Escape. Setting
        ' DialogResult closes a modal dialog with Cancel, but PrePresentWeatherString keeps
        ' whatever was already appended.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub frmMetarGozashte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this match case-insensitive. Any other value selects
            ' Farsi. A registry failure skips both branches, so the designer's texts remain.
            Select Case GetRegKey("Software\Lordabex\AWS\Config", "language")
                Case "English" : setToEnglish()
                Case Else : setToFarsi()
            End Select
        Catch ex As Exception

        End Try
        ' A Static local in an instance method persists per form instance. If Load runs again,
        ' this guard stops images and tags being reset and stops the click handlers being attached
        ' a second time, which would make each click fire twice.
        Static eventRaised As Boolean = True
        If eventRaised Then
            eventRaised = False
            PictureBox1.Image = My.Resources._1p
            PictureBox2.Image = My.Resources._2p
            PictureBox3.Image = My.Resources._3p
            PictureBox4.Image = My.Resources._4p
            PictureBox5.Image = My.Resources._5p
            PictureBox6.Image = My.Resources._6p
            PictureBox7.Image = My.Resources._7p
            PictureBox8.Image = My.Resources._8p
            PictureBox9.Image = My.Resources._9p
            PictureBox10.Image = My.Resources._10p
            PictureBox11.Image = My.Resources._11p
            PictureBox12.Image = My.Resources._12p
            PictureBox13.Image = My.Resources._13p
            PictureBox14.Image = My.Resources._14p
            PictureBox15.Image = My.Resources._15p
            PictureBox16.Image = My.Resources._16p
            PictureBox17.Image = My.Resources._17p
            PictureBox18.Image = My.Resources._18p
            PictureBox19.Image = My.Resources._19p


            Pgray()
            PictureBox1.Tag = "BLSN"
            PictureBox2.Tag = "SH"
            PictureBox3.Tag = "TS"
            PictureBox4.Tag = "FZDZ"
            PictureBox5.Tag = "FZRA"
            PictureBox6.Tag = "DZ"
            PictureBox7.Tag = "GR"
            PictureBox8.Tag = "GS"
            PictureBox9.Tag = "RA"
            PictureBox10.Tag = "SN"
            PictureBox11.Tag = "SG"
            PictureBox12.Tag = "PL"
            PictureBox13.Tag = "UP"
            PictureBox14.Tag = "PO"
            PictureBox15.Tag = "SQ"
            PictureBox16.Tag = "VA"
            PictureBox17.Tag = "FC"
            PictureBox18.Tag = "SS"
            PictureBox19.Tag = "DS"
            ' Only top-level PictureBox controls are wired. A box inside a container would not be
            ' in Me.Controls.
            For Each _ctrl As Control In Controls
                If TypeOf _ctrl Is PictureBox Then
                    Dim _pic As PictureBox = _ctrl
                    AddHandler _pic.Click, AddressOf _pic_Click
                    AddHandler _pic.DoubleClick, AddressOf _pic_Double_Click
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Restores the unselected look. Callers grey everything first and then highlight one box, so
    ''' at most one box stays blue after a click.
    ''' </summary>
    Public Sub Pgray()
        PictureBox1.BackColor = Color.LightGray
        PictureBox2.BackColor = Color.LightGray
        PictureBox3.BackColor = Color.LightGray
        PictureBox4.BackColor = Color.LightGray
        PictureBox5.BackColor = Color.LightGray
        PictureBox6.BackColor = Color.LightGray
        PictureBox7.BackColor = Color.LightGray
        PictureBox8.BackColor = Color.LightGray
        PictureBox9.BackColor = Color.LightGray
        PictureBox10.BackColor = Color.LightGray
        PictureBox11.BackColor = Color.LightGray
        PictureBox12.BackColor = Color.LightGray
        PictureBox13.BackColor = Color.LightGray
        PictureBox14.BackColor = Color.LightGray
        PictureBox15.BackColor = Color.LightGray
        PictureBox16.BackColor = Color.LightGray
        PictureBox17.BackColor = Color.LightGray
        PictureBox18.BackColor = Color.LightGray
        PictureBox19.BackColor = Color.LightGray

    End Sub

    Private Sub _pic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Pgray()
        Dim _pic As PictureBox = sender
        _pic.BackColor = Color.Blue
    End Sub
    Private Sub _pic_Double_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim _pic As PictureBox = sender
        _pic.BackColor = Color.Blue
        ' The Tag is an Object, so & converts it to text. Each double-click adds one more code
        ' with no duplicate check.
        Dim result As String = PrePresentWeatherString & _pic.Tag
        If _chk_result(result) Then
            PrePresentWeatherString = result
        End If
    End Sub

    ''' <summary>
    ''' Accepts every candidate, so each double-click extends the string.
    ''' </summary>
    Private Function _chk_result(ByVal result As String) As Boolean
        Return True
    End Function

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

    End Sub

    ''' <summary>
    ''' Close leaves DialogResult at its current value, unlike the Escape path, which sets Cancel.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub setToEnglish()
        Try
            ' Any missing resource is swallowed here, leaving the current caption and button text.
            Me.Text = My.Resources.RsrcFrmMetarGozashteEng.text
            btnOk.Text = My.Resources.RsrcFrmMetarGozashteEng.btnOk
        Catch ex As Exception

        End Try

    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcFrmMetarGozashteFarsi.text
            btnOk.Text = My.Resources.RsrcFrmMetarGozashteFarsi.btnOk
        Catch ex As Exception

        End Try

    End Sub
End Class
