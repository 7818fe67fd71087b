' Sets up a wave-entry form: on each load it picks display captions from English or Farsi
' resources according to a stored registry value, then registers every text box with the shared
' input manager. Two text-change handlers keep the code in txt_sw consistent with the sign of
' txtTbTbTb. Negative values pair with codes 1 or 6, and zero or positive values pair with 0 or 5.
' Option Compare Text makes the registry string comparison below case-insensitive, but it does not
' affect the array Contains checks.
Option Compare Text

Public Class frmCoastal

#Region "UI"

    ''' <summary>
    ''' Both buttons open their dialog forms modally, so this form waits until the dialog closes.
    ''' </summary>
    Private Sub btnPwPw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPwPw.Click
        frmPwPw.ShowDialog()
    End Sub

    Private Sub btn_sw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sw.Click
        frm_sw.ShowDialog()

    End Sub


#End Region

    ''' <summary>
    ''' Runs on every Load, after the captions are set. Every field goes through
    ''' CLS_Event_Manager.Register_Text_Input, whose numeric arguments differ per group.
    ''' </summary>
    Private Sub _inputs()
        CLS_Event_Manager.Register_Text_Input(txtTwTwTw, 2, 2, -40, 60, True, True, "", "")
        CLS_Event_Manager.Register_Text_Input(txtTbTbTb, 2, 2, -40, 60, True, True, "", "")

        ' txt_sw is the only registration with a non-empty last argument, a quoted list of values.
        ' Its numeric arguments also differ from those of the wave fields.
        CLS_Event_Manager.Register_Text_Input(txt_sw, 1, 0, 0, 2, False, False, "", "'5','6','7'")

        'Instrumental Wave
        CLS_Event_Manager.Register_Text_Input(txtHwaHwaHwa, 2, 2, 0, 100, False, False, "", "") 'H
        CLS_Event_Manager.Register_Text_Input(txtHwaHwa, 2, 2, 0, 100, False, False, "", "") 'H
        CLS_Event_Manager.Register_Text_Input(txtPwaPwa, 2, 2, 0, 100, False, False, "", "") 'P

        'Estimate Wave
        CLS_Event_Manager.Register_Text_Input(txtHwHw, 2, 2, 0, 100, False, False, "", "") 'H
        CLS_Event_Manager.Register_Text_Input(txtPwPw, 2, 2, 0, 100, False, False, "", "") 'P

        'Wave1
        CLS_Event_Manager.Register_Text_Input(txtHw1Hw1, 2, 2, 0, 100, False, False, "", "") 'H
        CLS_Event_Manager.Register_Text_Input(txtPw1Pw1, 2, 2, 0, 100, False, False, "", "") 'P
        ' Direction fields take a different first pair of numbers and an upper bound of 360,
        ' unlike the 0 to 100 height and period fields.
        CLS_Event_Manager.Register_Text_Input(txt_dw1dw1, 3, 1, 0, 360, False, False, "", "") 'D

        'Wave2
        CLS_Event_Manager.Register_Text_Input(txtHw2Hw2, 2, 2, 0, 100, False, False, "", "") 'H
        CLS_Event_Manager.Register_Text_Input(txtPw2Pw2, 2, 2, 0, 100, False, False, "", "") 'P
        CLS_Event_Manager.Register_Text_Input(txt_dw2dw2, 3, 1, 0, 360, False, False, "", "") 'D
    End Sub

    Private Sub frmCoastal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Static keeps the flag for the life of this form instance, so the combo default is
        ' applied on the first load only. Later loads keep the user's selection.
        Static isFirstLoad As Boolean = True
        If isFirstLoad = True Then
            isFirstLoad = False
            combo_ss.SelectedIndex = 0
        End If

        ' Any failure reading the registry or the resources is swallowed, and the designer
        ' captions stay in place.
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If

        Catch ex As Exception

        End Try
        _inputs()
    End Sub

#Region "Wave Type"
    ''' <summary>
    ''' Moves the code in txt_sw to its partner for the new sign. With Tb at -5, "0" becomes "1" and
    ''' "5" becomes "6". With Tb at 3, "1" becomes "0" and "6" becomes "5". Val of empty text is 0,
    ''' so a blank Tb counts as non-negative.
    ''' </summary>
    Private Sub txtTbTbTb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTbTbTb.TextChanged
        If Val(txtTbTbTb.Text) < 0 Then
            If { _
            "0" _
            , "5" _
            }.Contains(txt_sw.Text) Then
                ' Writing Text raises txt_sw_TextChanged. That handler leaves the shifted value
                ' alone, because it now matches the sign.
                txt_sw.Text = Val(txt_sw.Text) + 1
            End If
            '*******************************************
        Else
            If { _
"1" _
, "6" _
}.Contains(txt_sw.Text) Then
                txt_sw.Text = Val(txt_sw.Text) - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blanks a typed code that contradicts the current sign of txtTbTbTb. For example, "5" typed
    ''' while Tb is -2 is cleared, while "6" is kept.
    ''' </summary>
    Private Sub txt_sw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_sw.TextChanged
        If Val(txtTbTbTb.Text) < 0 Then
            If { _
            "0" _
            , "5" _
            }.Contains(txt_sw.Text) Then
                ' Clearing raises this handler again. The empty string matches neither list, so
                ' the recursion stops after one step.
                txt_sw.Text = ""
            End If
            '*******************************************
        Else
            If { _
"1" _
, "6" _
}.Contains(txt_sw.Text) Then
                txt_sw.Text = ""
            End If
        End If
    End Sub

#End Region

#Region "Language"

    ''' <summary>
    ''' Assigns each caption from the English resource set. An exception on any line stops the
    ''' remaining assignments and leaves them unchanged.
    ''' </summary>
    Private Sub setToEnglish()
        '-----------------------body----------------------
        Try
            btn_sw.Text = My.Resources.RsrcfrmCoastalEng.btn_sw
            btnPwPw.Text = My.Resources.RsrcfrmCoastalEng.btnPwPw

            Button1.Text = My.Resources.RsrcfrmCoastalEng.Button1
            Button2.Text = My.Resources.RsrcfrmCoastalEng.Button2

            GroupBox1.Text = My.Resources.RsrcfrmCoastalEng.GroupBox1
            GroupBox2.Text = My.Resources.RsrcfrmCoastalEng.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmCoastalEng.GroupBox3
            GroupBox4.Text = My.Resources.RsrcfrmCoastalEng.GroupBox4
            GroupBox5.Text = My.Resources.RsrcfrmCoastalEng.GroupBox5
            GroupBox6.Text = My.Resources.RsrcfrmCoastalEng.GroupBox6

            Label1.Text = My.Resources.RsrcfrmCoastalEng.Label1
            Label10.Text = My.Resources.RsrcfrmCoastalEng.Label10
            Label11.Text = My.Resources.RsrcfrmCoastalEng.Label11
            Label12.Text = My.Resources.RsrcfrmCoastalEng.Label12
            Label15.Text = My.Resources.RsrcfrmCoastalEng.Label15
            Label16.Text = My.Resources.RsrcfrmCoastalEng.Label16
            Label18.Text = My.Resources.RsrcfrmCoastalEng.Label18
            Label2.Text = My.Resources.RsrcfrmCoastalEng.Label2
            Label20.Text = My.Resources.RsrcfrmCoastalEng.Label20
            Label22.Text = My.Resources.RsrcfrmCoastalEng.Label22
            Label24.Text = My.Resources.RsrcfrmCoastalEng.Label24
            Label25.Text = My.Resources.RsrcfrmCoastalEng.Label25
            Label27.Text = My.Resources.RsrcfrmCoastalEng.Label27
            Label28.Text = My.Resources.RsrcfrmCoastalEng.Label28
            Label3.Text = My.Resources.RsrcfrmCoastalEng.Label3
            Me.Text = My.Resources.RsrcfrmCoastalEng.text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors setToEnglish with the Farsi resource set. It is chosen whenever the registry value
    ''' is anything other than "English", including when it is missing.
    ''' </summary>
    Private Sub setToFarsi()
        '-----------------------body----------------------
        Try
            btn_sw.Text = My.Resources.RsrcfrmCoastalFarsi.btn_sw
            btnPwPw.Text = My.Resources.RsrcfrmCoastalFarsi.btnPwPw

            Button1.Text = My.Resources.RsrcfrmCoastalFarsi.Button1
            Button2.Text = My.Resources.RsrcfrmCoastalFarsi.Button2

            GroupBox1.Text = My.Resources.RsrcfrmCoastalFarsi.GroupBox1
            GroupBox2.Text = My.Resources.RsrcfrmCoastalFarsi.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmCoastalFarsi.GroupBox3
            GroupBox4.Text = My.Resources.RsrcfrmCoastalFarsi.GroupBox4
            GroupBox5.Text = My.Resources.RsrcfrmCoastalFarsi.GroupBox5
            GroupBox6.Text = My.Resources.RsrcfrmCoastalFarsi.GroupBox6

            Label1.Text = My.Resources.RsrcfrmCoastalFarsi.Label1
            Label10.Text = My.Resources.RsrcfrmCoastalFarsi.Label10
            Label11.Text = My.Resources.RsrcfrmCoastalFarsi.Label11
            Label12.Text = My.Resources.RsrcfrmCoastalFarsi.Label12
            Label15.Text = My.Resources.RsrcfrmCoastalFarsi.Label15
            Label16.Text = My.Resources.RsrcfrmCoastalFarsi.Label16
            Label18.Text = My.Resources.RsrcfrmCoastalFarsi.Label18
            Label2.Text = My.Resources.RsrcfrmCoastalFarsi.Label2
            Label20.Text = My.Resources.RsrcfrmCoastalFarsi.Label20
            Label22.Text = My.Resources.RsrcfrmCoastalFarsi.Label22
            Label24.Text = My.Resources.RsrcfrmCoastalFarsi.Label24
            Label25.Text = My.Resources.RsrcfrmCoastalFarsi.Label25
            Label27.Text = My.Resources.RsrcfrmCoastalFarsi.Label27
            Label28.Text = My.Resources.RsrcfrmCoastalFarsi.Label28
            Label3.Text = My.Resources.RsrcfrmCoastalFarsi.Label3
            Me.Text = My.Resources.RsrcfrmCoastalFarsi.text
        Catch ex As Exception

        End Try
        '-----------------------end----------------------
    End Sub

#End Region

End Class
