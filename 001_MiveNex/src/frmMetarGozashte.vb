' Lets the user pick a weather-phenomenon code from 19 icon buttons and append it to the phenomena
' text box of the form held in mdlConfig.MetarFrmptr. On Load, the window title is localised from
' a registry setting, and each icon gets an image, a code in its Tag and click handlers. A single
' click highlights one icon in blue and greys the rest. A double-click appends that icon's code to
' the target text box, and Escape cancels the dialog.
Option Compare Text

Imports System.Data.OleDb

Public Class frmMetarGozashte
    Private Sub _KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns
        ' Cancel to the caller.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub frmMetarGozashte_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this comparison case-insensitive, so a stored "english"
            ' also selects English; any other value selects Farsi.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        ' The Static flag is kept per form instance, so the setup below runs only on the first
        ' Load. If Load fired again, the handlers would be attached a second time, and one
        ' double-click would append the code twice.
        Static db As Boolean = True
        If Not db Then Exit Sub
        db = False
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

        ' Only controls placed directly on the form are scanned, so a PictureBox inside a panel or
        ' group box gets no handlers.
        For Each ctrl As Control In Controls
            If TypeOf ctrl Is PictureBox Then
                Dim PicBoxT As PictureBox = ctrl
                AddHandler PicBoxT.Click, AddressOf _pic_Click
                AddHandler PicBoxT.DoubleClick, AddressOf _pic_Double_Click
            End If
        Next
    End Sub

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

    ''' <summary>
    ''' Greying every icon before colouring the sender keeps at most one icon highlighted.
    ''' </summary>
    Private Sub _pic_Click(ByVal sender As Object, ByVal e As EventArgs)
        Pgray()
        Dim pic As PictureBox = CType(sender, PictureBox)
        pic.BackColor = Color.Blue
    End Sub

    ''' <summary>
    ''' The first click of a double-click has already raised Click, so the other icons are already
    ''' grey here.
    ''' </summary>
    Private Sub _pic_Double_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim pic As PictureBox = CType(sender, PictureBox)
        pic.BackColor = Color.Blue
        ' Tag is converted to text and appended with no separator. For example, existing text "RA"
        ' plus the icon tagged "TS" gives "RATS".
        Dim result As String = mdlConfig.MetarFrmptr.txtPrePhenomena.Text & pic.Tag
        If _chk_result(result) Then mdlConfig.MetarFrmptr.txtPrePhenomena.Text = result
    End Sub

    Private Function _chk_result(ByVal result As String) As Boolean

        Return True
    End Function

    Private Sub setToEnglish()
        ' If the resource cannot be read, the exception is swallowed and the designer's title
        ' stays.
        Try
            Me.Text = My.Resources.RsrcFrmMetarGozashteEng.text
        Catch ex As Exception

        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcFrmMetarGozashteFarsi.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox10_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox10.Click

    End Sub
End Class
