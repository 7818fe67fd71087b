' Drives the form for entering a weather observation: wind, visibility, cloud layers, phenomena
' and the report hour. Load reads settings from the registry and picks the language. It then needs
' both heights Ht1 and Ht2; if either is missing it closes the form again. Otherwise it fills
' lookups, sets defaults and the UTC hour, and either prepares today's daily row or calls
' FillTexts. Closing stops the three send timers in mduMain and re-enables the Metar toolbar and
' menu entries on both main forms, so the form can be opened again. Option Compare Text makes
' every string comparison here case-insensitive, so "km" and "vrb" also match.
Option Compare Text

Imports System.Math
Imports System.Data.OleDb

Imports System.ServiceModel
Imports System.ServiceProcess


Partial Public Class MetarFrm
  Inherits Form

  ''' <summary>
  ''' Repeats the FormClosing steps and also stops Timer1, which would otherwise keep writing into
  ''' MetarDT. Each group has its own Try, so an exception in one group is logged and the later
  ''' groups still run.
  ''' </summary>
  Private Sub MetarFrm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Try
      mduMain.tmrSendMet.Enabled = False
      mduMain.tmrSendMetarHalf.Enabled = False
      mduMain.tmrSendSpeci.Enabled = False
    Catch ex As Exception
      mduMain.WriteLog(" tmrSendMet.Enabled  err" & ex.Message)
    End Try


    Try
      frmMain.tsMetar.Enabled = True
      frmMain.mnuSubMetar.Enabled = True
    Catch ex As Exception
      mduMain.WriteLog(" frmMain.tsMetar.Enabled err" & ex.Message)
    End Try

    Try
      frmMainSonati.tsMetar.Enabled = True
      frmMainSonati.mnuSubMetar.Enabled = True
    Catch ex As Exception

      mduMain.WriteLog(" frmMainSonati.tsMetar.Enabled err" & ex.Message)
    End Try

    Try
      Try
        Timer1.Enabled = False
      Catch ex As Exception

      End Try
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Runs before FormClosed and covers the same timers and menu entries; Timer1 is stopped only in
  ''' FormClosed.
  ''' </summary>
  Private Sub MetarFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Try

      mduMain.tmrSendMet.Enabled = False
      mduMain.tmrSendMetarHalf.Enabled = False
      mduMain.tmrSendSpeci.Enabled = False
    Catch ex As Exception
      mduMain.WriteLog(" tmrSendMet.Enabled  err" & ex.Message)
    End Try


    Try
      frmMain.tsMetar.Enabled = True
      frmMain.mnuSubMetar.Enabled = True
    Catch ex As Exception
      mduMain.WriteLog(" frmMain.tsMetar.Enabled err" & ex.Message)
    End Try

    Try
      frmMainSonati.tsMetar.Enabled = True
      frmMainSonati.mnuSubMetar.Enabled = True
    Catch ex As Exception

      mduMain.WriteLog(" frmMainSonati.tsMetar.Enabled err" & ex.Message)
    End Try

  End Sub


  Private Sub MetarFrm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    If e.KeyChar = Chr(13) Then

    End If

  End Sub
  ''' <summary>
  ''' While Timer1 runs, MetarDT keeps showing the current local time, so the UTC hour computed at
  ''' load follows the clock.
  ''' </summary>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    MetarDT.Value = Now
  End Sub
  Private Sub MetarFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    CmbVisibility.SelectedIndex = 0
    Try
      ' Seeds AboveHeight with 1500 only when the stored value is empty; an existing value is
      ' kept.
      If GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight") = "" Then SetRegKey("Software\Lordabex\AWS\Config", "AboveHeight", 1500)
    Catch ex As Exception

    End Try
    Try
      ' Any stored value other than English, including an empty one, selects Farsi; if the read
      ' throws, neither language is applied.
      If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
        setToEnglish()
      Else
        setToFarsi()
      End If
    Catch ex As Exception

    End Try


    Try
      ' Or evaluates both reads. If either height is empty, the form prompts, undoes the same
      ' state that closing undoes, and closes itself without loading anything.
      If GetRegKey("Software\Lordabex\AWS\Config", "Ht1") = "" Or GetRegKey("Software\Lordabex\AWS\Config", "Ht2") = "" Then
        MsgBox("fill height")

        Try
          mduMain.tmrSendMet.Enabled = False
          mduMain.tmrSendMetarHalf.Enabled = False
          mduMain.tmrSendSpeci.Enabled = False
        Catch ex As Exception
          mduMain.WriteLog(" tmrSendMet.Enabled  err" & ex.Message)
        End Try


        Try
          frmMain.tsMetar.Enabled = True
          frmMain.mnuSubMetar.Enabled = True
        Catch ex As Exception
          mduMain.WriteLog(" frmMain.tsMetar.Enabled err" & ex.Message)
        End Try

        Try
          frmMainSonati.tsMetar.Enabled = True
          frmMainSonati.mnuSubMetar.Enabled = True
        Catch ex As Exception

          mduMain.WriteLog(" frmMainSonati.tsMetar.Enabled err" & ex.Message)
        End Try
        Me.Close()
      Else
        Try
          ' Ertefa decides which height becomes stHeight: chbxkhodkar takes Ht1 and chbxDasti
          ' takes Ht2. Any other value leaves stHeight unchanged. If CDbl fails, the raw Ht1 text
          ' is assigned instead.
          If GetRegKey("Software\Lordabex\AWS\Config", "Ertefa") = "chbxkhodkar" Then
            stHeight = CDbl(GetRegKey("Software\Lordabex\AWS\Config", "Ht1"))
          ElseIf GetRegKey("Software\Lordabex\AWS\Config", "Ertefa") = "chbxDasti" Then
            stHeight = CDbl(GetRegKey("Software\Lordabex\AWS\Config", "Ht2"))
          End If
        Catch ex As Exception
          stHeight = GetRegKey("Software\Lordabex\AWS\Config", "Ht1")
        End Try

        Try
          ' An exception anywhere in this block is logged and skips the remaining defaults in it,
          ' including the initial focus on txtWindDirection.
          _fill_dataset_and_lookups()

          'Registry Inputs
          _register_inputs()

          'Ensure the First TextBox is always the ACTIVECONTROL
          txtWindDirection.[Select]()

          lblDate.Text = Now.Date
          Me.comboVisibilityDirection.SelectedIndex = 0
          Me.comboGustWindSpeedUnit.SelectedIndex() = 0
          Me.comboWindSpeedUnit.SelectedIndex() = 0
        Catch ex As Exception
          mduMain.WriteLog("MetarFrm_Load lookups err" & ex.Message)
        End Try

        Try
          ' Errors are ignored here, so a combo that cannot take index 0 does not stop the rest of
          ' the load.
          Me.comboLowCloudType1.SelectedIndex() = 0
          Me.comboLowCloudType2.SelectedIndex() = 0
          Me.comboLowCloudType3.SelectedIndex() = 0
          Me.comboMidCloudType.SelectedIndex() = 0
          Me.comboHighCloudType.SelectedIndex() = 0
        Catch

        End Try

        ' The hour is rounded to a whole number, and Mod 24 folds a result of 24 into "00". The
        ' half-hour mode divides minutes by 90 instead of 60. For example, 10:40 gives 10.667 and
        ' hour 11 in the normal mode, but 10.444 and hour 10 in the half-hour mode.
        If Me.radioMetarHalf.Checked = True Then
          Me.comboUTC.Text = Format(CInt(MDL_Main.MyMath.round(MetarDT.Value.TimeOfDay.Hours + MetarDT.Value.Minute / 90, 0, CType(2, MidpointRounding))) Mod 24, "00")
        Else
          Me.comboUTC.Text = Format(CInt(MDL_Main.MyMath.round(MetarDT.Value.TimeOfDay.Hours + MetarDT.Value.Minute / 60, 0, CType(2, MidpointRounding))) Mod 24, "00")
        End If

        Try
          ' RVR is seeded as False when missing; Panel3 is shown only while the checkbox is
          ' checked.
          If GetRegKey("Software\Lordabex\AWS\Config", "RVR") = Nothing Then SetRegKey("Software\Lordabex\AWS\Config", "RVR", False)
          Me.chkShowRVR.Checked = CBool(GetRegKey("Software\Lordabex\AWS\Config", "RVR"))
          Me.Panel3.Visible = Me.chkShowRVR.Checked
        Catch
        End Try

        ' When rbSonati is set, refresh is disabled and a daily row for today is inserted if none
        ' exists. The existence check uses the registry WMOCode, while the insert uses stWmocode.
        ' In the other mode, the fields are filled by FillTexts instead.
        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then
          btnRefresh.Enabled = False
          Try


            If Not DatabaseLayer.IsDateExist(Format(DateTime.Now, "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) Then
              DatabaseLayer.InserttblDailyFirstTime(stWmocode, Now.Date)
            End If
          Catch ex As Exception
            mduMain.WriteLog("InserttblDailyFirstTime err" & ex.Message)
          End Try
        Else
          btnRefresh.Enabled = True
          Try
            FillTexts()

          Catch ex As Exception
            mduMain.WriteLog("FillTexts: " & ex.Message)

          End Try
        End If
      End If
    Catch ex As Exception

    End Try


  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhenomena.Click


    ' A new dialog is created for each click and disposed afterwards; focus then returns to
    ' txtPhenomena.
    Dim obj As New frmMetarHazer
    obj.ShowDialog()
    obj.Dispose()
    txtPhenomena.Select()


  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrePhenomena.Click
    ' Reuses the _frmMetarGozashte instance, while double-clicking txtPrePhenomena shows
    ' frmMetarGozashte.
    _frmMetarGozashte.ShowDialog()

  End Sub

  Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVRB.CheckedChanged


    ' This handler and txtWindDirection_TextChanged keep each other in sync. The loop ends because
    ' setting Checked or Text to its current value raises no further change event. When the text
    ' moves away from VRB, the box unchecks and this handler then clears the text.
    If chkVRB.Checked = True Then
      txtWindDirection.Text = "VRB"

    Else
      txtWindDirection.Text = ""

    End If
  End Sub


  Private Sub txtWindDirection_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWindDirection.TextChanged
    chkVRB.Checked = (txtWindDirection.Text = "VRB")
  End Sub

  Private Sub TextBox6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVVisibility.KeyPress
    ' Asc(0) and Asc(9) convert the numbers to the strings "0" and "9", so this accepts digits,
    ' backspace, x, X and /. Lowercase x is uppercased, and any other key is blanked.
    If Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9) _
    Or e.KeyChar = Chr(8) Or e.KeyChar = "x" Or e.KeyChar = "/" Or e.KeyChar = "X" Then
      If e.KeyChar = "x" Then e.KeyChar = UCase(e.KeyChar)

    Else
      e.KeyChar = Nothing

    End If
  End Sub

  Private Sub TextBox9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhenomena.DoubleClick
    ' Uses the shared _frmMetarHazer instance with this form as owner, whereas the button creates
    ' a fresh frmMetarHazer.
    _frmMetarHazer.ShowDialog(Me)
  End Sub
  Private Sub TextBox10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrePhenomena.DoubleClick

    frmMetarGozashte.ShowDialog()

  End Sub

  Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrePhenomena.KeyPress

    ' Digits are blanked in the past-phenomena box; any other key is uppercased.
    If Asc(e.KeyChar) >= Asc(0) And Asc(e.KeyChar) <= Asc(9) Then
      e.KeyChar = Nothing
    Else
      e.KeyChar = UCase(e.KeyChar)
    End If
  End Sub


  Private Sub ComboBox5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboLowCloudType1.KeyPress
    ' Asc comparisons are numeric, so only lowercase c selects item 1. Character code 116 selects
    ' item 2, and any other key passes through unchanged. The two handlers below apply the same
    ' rule to the other low-cloud combos.
    If Asc(e.KeyChar) = Asc("c") Then
      e.KeyChar = Nothing
      comboLowCloudType1.SelectedIndex = 1
    ElseIf Asc(e.KeyChar) = "116" Then
      e.KeyChar = Nothing
      comboLowCloudType1.SelectedIndex = 2
    End If
  End Sub
  Private Sub ComboBox6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboLowCloudType2.KeyPress
    If Asc(e.KeyChar) = Asc("c") Then
      e.KeyChar = Nothing
      comboLowCloudType2.SelectedIndex = 1
    ElseIf Asc(e.KeyChar) = "116" Then
      e.KeyChar = Nothing
      comboLowCloudType2.SelectedIndex = 2
    End If

  End Sub
  Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboUTC.Click
    ' Clicking opens the hour list straight away rather than waiting for the arrow.
    comboUTC.DroppedDown = True
  End Sub
  Private Sub ComboBox7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboLowCloudType3.KeyPress

    If Asc(e.KeyChar) = Asc("c") Then
      e.KeyChar = Nothing
      comboLowCloudType3.SelectedIndex = 1
    ElseIf Asc(e.KeyChar) = "116" Then
      e.KeyChar = Nothing
      comboLowCloudType3.SelectedIndex = 2
    End If

  End Sub

  Private Sub txtPhenomena_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhenomena.Leave

    '''لغت نامه هواشناسی
    'TSRA: رعدوبرق همراه با باران
    'TSGR: رعدوبرق همراه با تگرگ
    'TSNO: رعدوبرق بی صدا
    'TSGS: رعدوبرق همراه با دانه های برف
    'TSSA: رعدوبرق همراه با شن و ماسه 

    'TSSN: رعدوبرق همراه با برف

    'CB: توده عظیم ابرهای آذرخشی
    'TCU: ابرهای پنبه ای(کومولوس)

    If txtPhenomena.TextLength >= 3 AndAlso (txtPhenomena.Text.ToUpper.Substring(1, 2)) = "TS" Then
      ' Applies only when characters 1 and 2 are TS and the TS code ends at character 3. Then
      ' every - and + is removed, so "-TS" becomes "TS" and "+TS RA" becomes "TS RA", while
      ' "+TSRA" is left unchanged.
      If txtPhenomena.TextLength = 3 OrElse txtPhenomena.Text(3) = " " Then
        txtPhenomena.Text = txtPhenomena.Text.Replace("-", "").Replace("+", "")
      End If

    End If

  End Sub

  Private Sub DateTimePicker2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetarDT.Enter
    ' Entering the date picker passes focus to the control after comboUTC in tab order, ignoring
    ' TabStop and wrapping around.
    SelectNextControl(comboUTC, True, False, False, True)
  End Sub
  ''' <summary>
  ''' Returns False at the first rule that fails, usually after a message and a focus move. Only the
  ''' first failing rule is reported. Visibility is read through MetarFrmptr, not Me.
  ''' </summary>
  Private Function _chk_validity() As Boolean
    Dim sVisibility As String = "", DN As Integer, DX As Integer
    Try
      sVisibility = MetarFrmptr.txtHVisibility.Text.Trim
      If MetarFrmptr.CmbVisibility.SelectedItem = "m" Then
      ElseIf MetarFrmptr.CmbVisibility.SelectedItem = "Km" Then
        ' The String is converted for the multiplication and stored back, so "2" becomes "2000".
        ' If the text is not numeric, the exception is swallowed and sVisibility keeps the trimmed
        ' text.
        sVisibility *= 1000
      End If

    Catch

    End Try
    ' Every cloud layer with an amount must also have a height; the same check follows for each
    ' layer.
    If txtLowCloudAmount1.Text <> "" AndAlso txtLowCloudHeight1.Text = "" Then
      MsgBox(GetMsgByCode_Lang("_0060", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      txtLowCloudHeight1.Focus()
      Return False
    End If

    If txtLowCloudAmount2.Text <> "" AndAlso txtLowCloudHeight2.Text = "" Then
      MsgBox(GetMsgByCode_Lang("_0060", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      txtLowCloudHeight2.Focus()
      Return False

    End If

    If txtLowCloudAmount3.Text <> "" AndAlso txtLowCloudHeight3.Text = "" Then
      MsgBox(GetMsgByCode_Lang("_0060", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      txtLowCloudHeight3.Focus()
      Return False

    End If

    If txtMidCloudAmount.Text <> "" AndAlso txtMidCloudHeight.Text = "" Then
      MsgBox(GetMsgByCode_Lang("_0060", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      txtMidCloudHeight.Focus()
      Return False

    End If
    If txtHighCloudAmount.Text <> "" AndAlso txtHighCloudHeight.Text = "" Then
      MsgBox(GetMsgByCode_Lang("_0060", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      txtHighCloudHeight.Focus()
      Return False

    End If
    If txtVisibilityChange.Text.Trim <> "" Then
      ' A minimum-visibility value needs a direction; index 0 counts as no direction.
      If Me.comboVisibilityDirection.SelectedIndex <= 0 Then
        MsgBox("لطفا جهت دید کمینه را وارد کنید")
        Me.comboVisibilityDirection.Focus()
        Return False
      End If
    End If
    ' AndAlso binds tighter than OrElse. Any value of 5000 or more fails. A value of 1500 or more
    ' fails when it is at least half of a positive main visibility. For example, 1500 fails
    ' against 2000 but passes against 4000.
    If Val(txtVisibilityChange.Text) >= 5000 OrElse
         Val(txtVisibilityChange.Text) >= 1500 AndAlso Val(sVisibility) > 0 _
         AndAlso Val(txtVisibilityChange.Text) >= Val(sVisibility) / 2 Then

      MsgBox(GetMsgByCode_Lang("_0116", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      txtVisibilityChange.Focus()
      Return False
    End If

    ' Skipped while either direction box has focus. The clockwise span from DN to DX must be
    ' between 60 and 180. For example, DN 350 and DX 40 give a span of 50, which fails, while DN
    ' 300 and DX 60 give 120, which passes.
    If Not txtdndndn.Focused AndAlso Not txtdxdxdx.Focused AndAlso txtdndndn.TextLength > 0 AndAlso txtdxdxdx.TextLength > 0 Then
      DN = Val(txtdndndn.Text)
      DX = Val(txtdxdxdx.Text)
      If (DX - DN + 360) Mod 360 < 60 OrElse (DX - DN + 360) Mod 360 > 180 Then
        MsgBox(GetMsgByCode_Lang("_0114", GetRegKey("Software\Lordabex\AWS\Config", "language")))
        txtdndndn.Focus()
        Return False
      End If
    End If

    ' A positive vertical visibility needs a phenomenon and cannot be combined with a visibility
    ' of 10000 or more or with the over-10k flag.
    If Val(txtVVisibility.Text) > 0 AndAlso txtPhenomena.Text.Trim = "" Then
      MsgBox(GetMsgByCode_Lang("_0062", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      txtPhenomena.Focus()
      Return False
    End If
    If Val(txtVVisibility.Text) > 0 AndAlso (Val(sVisibility) >= 10000 OrElse chkOver10k.Checked) Then
      MsgBox(GetMsgByCode_Lang("_0061", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      txtHVisibility.Focus()
      Return False
    End If

    ' A one-character phenomenon fails with no message; only the focus moves.
    If txtPhenomena.Text.Length = 1 Then
      txtPhenomena.Focus()
      Return False

    End If

    ' After slashes are removed, an all-slash visibility is blank and skips this rule; a
    ' visibility of 5000 or less needs a phenomenon.
    If sVisibility.ToString.Replace("/", "").Trim <> "" AndAlso Val(sVisibility) <= 5000 AndAlso txtPhenomena.Text.Trim = "" Then
      MsgBox(GetMsgByCode_Lang("_0063", GetRegKey("Software\Lordabex\AWS\Config", "language")))
      Return False
    End If

    Return True

  End Function


End Class
