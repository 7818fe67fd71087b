' Declares extra controls and event handlers for a synoptic weather-observation entry form.
' `Option Compare Text` makes string comparisons in this file case-insensitive. Two buttons open
' modal dialogs. The second dialog swaps past-weather values with the form through its `temp1` and
' `temp2` properties, using -1 for an empty box and adding 10 to the second value.
' `_register_inputs` gives each numeric text box its width, precision and range rules through
' `CLS_Event_Manager`. On close, the form stops its timers and re-enables the Synop toolbar and
' menu entries on both main forms.
Option Compare Text
Imports System.Data.OleDb

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring these controls `WithEvents` lets methods in this class bind to their events with
    ''' `Handles` clauses.
    ''' </summary>
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txtCLh3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCLh2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCLh1 As System.Windows.Forms.TextBox
    Friend WithEvents combo_CL1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtSynop As System.Windows.Forms.TextBox
    Friend WithEvents btnMohasebati As System.Windows.Forms.Button
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents CmbVisibility As System.Windows.Forms.ComboBox
    Friend WithEvents lblToolTip As System.Windows.Forms.Label
    Friend WithEvents lblDT As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label

    'Hazer
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click, txtPresentWeather.Click
        ' Clicking either the button or the present-weather text box enables `Button5`, so the
        ' past-weather dialog only becomes reachable after this dialog has been opened once.
        Button5.Enabled = True
        ' `ShowDialog` blocks until the dialog closes, and its result is ignored, so nothing is
        ' copied back here whatever button closes it.
        Dim objForm As New frmHazer()
        objForm.ShowDialog()
        objForm.Dispose()    'with this line, memory will be released when we close the form.
    End Sub

    'Gozashte Hozai
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim objForm As New frmGozashte1()
        ' An empty box becomes the sentinel -1 that the dialog and the check below treat as "no
        ' value". `Val` reads leading digits, so "7" gives 7, while non-numeric text gives 0
        ' rather than an error. `IIf` evaluates both branches, which is harmless here because
        ' `Val` does not throw.
        objForm.temp1 = CInt(IIf(txtPastWeather1.Text.Trim = "", -1, Val(txtPastWeather1.Text)))
        ' The second past-weather value is passed shifted up by 10, so "4" reaches the dialog as
        ' 14. An empty box still gives -1, which lies below the shifted range.
        objForm.temp2 = CInt(IIf(txtPastWeather2.Text.Trim = "", -1, Val(txtPastWeather2.Text) + 10))
        ' Results are copied back only on OK. Cancelling or closing the dialog any other way
        ' leaves both text boxes exactly as they were.
        If objForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Any negative result, including the -1 sentinel, clears the first box instead of
            ' showing a number.
            If objForm.temp1 >= 0 Then
                txtPastWeather1.Text = CStr(objForm.temp1)
            Else
                txtPastWeather1.Text = ""
            End If

            ' Comparing against 10 and subtracting 10 undoes the shift from above. For example, 14
            ' comes back as "4", while -1, or anything else below 10, clears the second box.
            If objForm.temp2 >= 10 Then
                txtPastWeather2.Text = CStr(objForm.temp2 - 10)
            Else
                txtPastWeather2.Text = ""
            End If
        End If
        ' Disposing only after both properties have been read keeps the values available. A form
        ' shown with `ShowDialog` is not disposed automatically when it closes.
        objForm.Dispose()
    End Sub

    ''' <summary>
    ''' Registers every numeric input box with `CLS_Event_Manager`. Each call passes the control
    ''' followed by the eight values in the column order of the header comment below. For example,
    ''' `txtAirTemperature` gets width 2, precision 1, range -40 to 60, negatives allowed and zero
    ''' padding. In every call the Negative and ZeroPadding flags are set together. The three
    ''' precipitation boxes are the only registrations with a non-empty last argument, `'TR'`. To
    ''' change a field's limits, edit its call here.
    ''' </summary>
    Private Sub _register_inputs()
        'TextBox          (Width,Precision,Min,Max,Negative?,ZeroPadding?,DefVal,VarName)
        'txtRelativeHumidity
        CLS_Event_Manager.Register_Text_Input(txtRelativeHumidity, 3, 1, 0, 100, False, False, "", "")

        'txtNegativeNet
        CLS_Event_Manager.Register_Text_Input(txtNegativeNet, 4, 0, 0, 9999, False, False, "", "")

        'txtNetShortwave
        CLS_Event_Manager.Register_Text_Input(txtNetShortwave, 4, 0, 0, 9999, False, False, "", "")

        'txtShortwave
        CLS_Event_Manager.Register_Text_Input(txtShortwave, 4, 0, 0, 9999, False, False, "", "")

        'txtPositiveNet
        CLS_Event_Manager.Register_Text_Input(txtPositiveNet, 4, 0, 0, 9999, False, False, "", "")

        'txtReflectedRad
        CLS_Event_Manager.Register_Text_Input(txtReflectedRad, 4, 0, 0, 9999, False, False, "", "")

        'txtTotalRadiation
        CLS_Event_Manager.Register_Text_Input(txtTotalRadiation, 5, 0, 0, 99999, False, False, "", "")

        'txtDownward
        CLS_Event_Manager.Register_Text_Input(txtDownward, 4, 0, 0, 9999, False, False, "", "")

        'txtUpward
        CLS_Event_Manager.Register_Text_Input(txtUpward, 4, 0, 0, 9999, False, False, "", "")

        'txtDiffused
        CLS_Event_Manager.Register_Text_Input(txtDiffused, 4, 0, 0, 9999, False, False, "", "")

        'txtDirect
        CLS_Event_Manager.Register_Text_Input(txtDirect, 4, 0, 0, 9999, False, False, "", "")

        'txtWetTemperature
        CLS_Event_Manager.Register_Text_Input(txtWetTemperature, 2, 1, -40, 60, True, True, "", "")

        'txtDewPoint
        CLS_Event_Manager.Register_Text_Input(txtDewPoint, 2, 1, -80, 60, True, True, "", "")

        'txtAirTemperature
        CLS_Event_Manager.Register_Text_Input(txtAirTemperature, 2, 1, -40.0, 60.0, True, True, "", "")

        'txtTemp12h
        CLS_Event_Manager.Register_Text_Input(txtTemp12h, 2, 1, -60.0, 60.0, True, True, "", "")

        'txtSP
        CLS_Event_Manager.Register_Text_Input(txtSP, 2, 2, 0, 100, False, False, "", "")

        'txtAssignetTemp
        CLS_Event_Manager.Register_Text_Input(txtAssignetTemp, 2, 1, -5.1, 45.1, True, True, "", "")

        'txtAirPressure
        CLS_Event_Manager.Register_Text_Input(txtAirPressure, 4, 1, 500, 1500, True, True, "", "")

        'txtQFE_COR
        CLS_Event_Manager.Register_Text_Input(txtQFE_COR, 3, 1, -100, 100, True, True, "", "")

        'txtPressure1h
        CLS_Event_Manager.Register_Text_Input(txtPressure1h, 4, 1, 500, 1500, True, True, "", "")

        'txtPressure2h
        CLS_Event_Manager.Register_Text_Input(txtPressure2h, 4, 1, 500, 1500, True, True, "", "")

        'txtPressure3h
        CLS_Event_Manager.Register_Text_Input(txtPressure3h, 4, 1, 500, 1500, True, True, "", "")

        'txtReadPressure
        CLS_Event_Manager.Register_Text_Input(txtReadPressure, 4, 1, 500, 1500, True, True, "", "")

        'txtWindDirection
        CLS_Event_Manager.Register_Text_Input(txtWindDirection, 3, 0, 0, 360, False, False, "", "")

        'txtWindSpeed
        CLS_Event_Manager.Register_Text_Input(txtWindSpeed, 3, 0, 0, 300, False, False, "", "")

        'txtHorizontalVisibility
        CLS_Event_Manager.Register_Text_Input(txtHorizontalVisibility, 5, 0, 0, 99000, False, False, "", "")

        'txtVerticalVisibility
        CLS_Event_Manager.Register_Text_Input(txtVerticalVisibility, 4, 0, 0, 1000, False, False, "", "")

        'txtAg
        CLS_Event_Manager.Register_Text_Input(txtAg, 2, 2, 0, 50, False, False, "", "")

        'txtQNH
        CLS_Event_Manager.Register_Text_Input(txtQNH, 4, 1, 600, 1400, False, False, "", "")

        'txtQFF
        CLS_Event_Manager.Register_Text_Input(txtQFF, 4, 1, 600, 1400, False, False, "", "")

        'txtPressureChange
        CLS_Event_Manager.Register_Text_Input(txtPressureChange, 1, 0, 0, 8, False, False, "", "")

        'txtPressureChangeValue
        CLS_Event_Manager.Register_Text_Input(txtPressureChangeValue, 2, 1, 0, 9, False, False, "", "")

        'txtHeightOf850
        CLS_Event_Manager.Register_Text_Input(txtHeightOf850, 4, 1, 0, 3000, False, False, "", "")

        'txtPrecipitation_3
        CLS_Event_Manager.Register_Text_Input(txtPrecipitation_3, 2, 1, 0, 100, False, False, "", "'TR'")

        'txtPrecipitation_6
        CLS_Event_Manager.Register_Text_Input(txtPrecipitation_6, 3, 1, 0, 200, False, False, "", "'TR'")

        'txtPrecipitation_24
        CLS_Event_Manager.Register_Text_Input(txtPrecipitation_24, 3, 1, 0, 400, False, False, "", "'TR'")

        'txtCLh1
        CLS_Event_Manager.Register_Text_Input(txtCLh1, 4, 0, 0, 2500, False, False, "", "")

        'txtCLh2
        CLS_Event_Manager.Register_Text_Input(txtCLh2, 4, 0, 0, 2500, False, False, "", "")

        'txtCLh3
        CLS_Event_Manager.Register_Text_Input(txtCLh3, 4, 0, 0, 2500, False, False, "", "")

        'txtCMh
        CLS_Event_Manager.Register_Text_Input(txtCMh, 4, 0, 1500, 4000, False, False, "", "")

        'txtCHh
        CLS_Event_Manager.Register_Text_Input(txtCHh, 4, 0, 2000, 10000, False, False, "", "")

        'txtPastWeather1
        CLS_Event_Manager.Register_Text_Input(txtPastWeather1, 1, 0, 0, 9, False, False, "", "")

        'txtPastWeather2
        CLS_Event_Manager.Register_Text_Input(txtPastWeather2, 1, 0, 0, 9, False, False, "", "")

        'txtSurfaceTemp
        CLS_Event_Manager.Register_Text_Input(txtSurfaceTemp, 2, 1, -40.0, 60.0, True, True, "", "")

        'txtGroundStatus
        CLS_Event_Manager.Register_Text_Input(txtGroundStatus, 1, 0, 0, 9, False, False, "", "")

        'txtSnowHeight
        CLS_Event_Manager.Register_Text_Input(txtSnowHeight, 3, 0, 1, 999, False, False, "", "")

        'txtSnowHFresh
        CLS_Event_Manager.Register_Text_Input(txtSnowHFresh, 3, 1, 0, 999, False, False, "", "")

        'txtEvaporation
        CLS_Event_Manager.Register_Text_Input(txtEvaporation, 2, 1, 0, 100, False, False, "", "")

        'txtMinTempE
        CLS_Event_Manager.Register_Text_Input(txtMinTempE, 2, 1, -40, 60, True, True, "", "")

        'txtMaxTempE
        CLS_Event_Manager.Register_Text_Input(txtMaxTempE, 2, 1, -40, 60, True, True, "", "")

        'txtWindFlow
        CLS_Event_Manager.Register_Text_Input(txtWindFlow, 6, 0, 0, 999999, False, False, "", "")

        'txtChangedWater
        CLS_Event_Manager.Register_Text_Input(txtChangedWater, 7, 1, 0, 30000, False, False, "", "")

        'txtEvpInst
        CLS_Event_Manager.Register_Text_Input(txtEvpInst, 1, 0, 0, 9, False, False, "", "")

        'txtMinTemperature
        CLS_Event_Manager.Register_Text_Input(txtMinTemperature, 2, 1, -40, 60, True, True, "", "")

        'txtMaxTemperature
        CLS_Event_Manager.Register_Text_Input(txtMaxTemperature, 2, 1, -40, 60, True, True, "", "")

        'txtWSmax24
        CLS_Event_Manager.Register_Text_Input(txtWSmax24, 5, 1, 0, 120, False, False, "", "")

        'txtWDmax24
        CLS_Event_Manager.Register_Text_Input(txtWDmax24, 3, 0, 0, 360, False, False, "", "")

        'txtWSgust24
        CLS_Event_Manager.Register_Text_Input(txtWSgust24, 3, 0, 0, 300, False, False, "", "")

        'txtWDgust24
        CLS_Event_Manager.Register_Text_Input(txtWDgust24, 3, 0, 0, 360, False, False, "", "")

        'txtSunshine
        CLS_Event_Manager.Register_Text_Input(txtSunshine, 2, 1, 0, 22, False, False, "", "")

        'txtST5
        CLS_Event_Manager.Register_Text_Input(txtST5, 2, 1, -40, 60, True, True, "", "")

        'txtST10
        CLS_Event_Manager.Register_Text_Input(txtST10, 2, 1, -40, 60, True, True, "", "")

        'txtST20
        CLS_Event_Manager.Register_Text_Input(txtST20, 2, 1, -40, 60, True, True, "", "")

        'txtST30
        CLS_Event_Manager.Register_Text_Input(txtST30, 2, 1, -40, 60, True, True, "", "")

        'txtST50
        CLS_Event_Manager.Register_Text_Input(txtST50, 2, 1, -40, 60, True, True, "", "")

        'txtST100
        CLS_Event_Manager.Register_Text_Input(txtST100, 2, 1, -40, 60, True, True, "", "")

        'txtSM5
        CLS_Event_Manager.Register_Text_Input(txtSM5, 3, 1, 0, 100, False, False, "", "")

        'txtSM10
        CLS_Event_Manager.Register_Text_Input(txtSM10, 3, 1, 0, 100, False, False, "", "")

        'txtSM20
        CLS_Event_Manager.Register_Text_Input(txtSM20, 3, 1, 0, 100, False, False, "", "")

        'txtSM30
        CLS_Event_Manager.Register_Text_Input(txtSM30, 3, 1, 0, 100, False, False, "", "")

        'txtSM50
        CLS_Event_Manager.Register_Text_Input(txtSM50, 3, 1, 0, 100, False, False, "", "")

        'txtSM70
        CLS_Event_Manager.Register_Text_Input(txtSM70, 3, 1, 0, 100, False, False, "", "")

        'txtSM100
        CLS_Event_Manager.Register_Text_Input(txtSM100, 3, 1, 0, 100, False, False, "", "")

    End Sub

    ''' <summary>
    ''' Each cleanup step sits in its own `Try`, so a failure in one step, such as a missing main
    ''' form, is logged and does not stop the later steps from running.
    ''' </summary>
    Private Sub frmSynop_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Stopping `tmrSendSyn` keeps its handler from firing after the form has closed.
            tmrSendSyn.Enabled = False
        Catch ex As Exception
            WriteLog(" tmrSendSyn.Enabled err" & ex.Message)
        End Try

        Try
            ' The Synop toolbar button and menu item are given back on `frmMain`. Reading a form
            ' through `My.Forms` creates that form's default instance if none exists yet.
            My.Forms.frmMain.tsSynop.Enabled = True
            My.Forms.frmMain.mnusubsyn.Enabled = True
        Catch ex As Exception
            WriteLog(" frmMain.tsMetar.Enabled err" & ex.Message)
        End Try

        Try
            ' The same entries are re-enabled on `frmMainSonati` as well. Both main forms are
            ' tried, so whichever one the program is using gets its Synop entries back.
            My.Forms.frmMainSonati.tsSynop.Enabled = True
            My.Forms.frmMainSonati.mnusubsyn.Enabled = True
        Catch ex As Exception
            WriteLog(" frmMainSonati.tsMetar.Enabled err" & ex.Message)
        End Try
        Try
            ' `Timer1` is stopped last. Unlike the steps above, an error here is swallowed without
            ' being written to the log.
            Timer1.Enabled = False
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmSynop_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
    End Sub

End Class
