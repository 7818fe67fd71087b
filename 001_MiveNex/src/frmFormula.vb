' Builds a formula string for a virtual channel and hands it to the channel-settings forms. On
' load, the form picks captions by the stored language, fills both channel combos from the
' station's sensor list, and shows the station height and latitude. Each button inserts a token at
' the caret through Inserter. btnAdd copies the finished text into ModuleWS.formool and into both
' settings forms, then closes the form. Option Compare Text makes the "=" string tests here
' case-insensitive, so a stored "english" still selects English.
Option Compare Text

Public Class frmFormula
    ''' <summary>
    ''' Filled in Load with the station's known sensors for the current month; its row order sets
    ''' the item order of both channel combos.
    ''' </summary>
    Dim tblSensors As New DataTable
    ''' <summary>
    ''' Filled in Load with the station location; only row 0 is read.
    ''' </summary>
    Dim tblTabe As New DataTable
    Private Sub frmFormula_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Any value other than English shows Farsi captions. If reading the key throws,
            ' neither caption method runs and the designer text stays.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        ' These two tooltips are fixed text. The next two come from message codes in the stored
        ' language.
        ToolTip1.SetToolTip(Me.btnWT, "wetbulbtemp(AirTemperature,AirPressure,Rel.Humidity)")
        ToolTip1.SetToolTip(Me.btnDew, "DEWPOINT(AirTemperature,VaperPressure()")
        ToolTip1.SetToolTip(Me.btnfracttostring, GetMsgByCode_Lang("_0168", GetRegKey("Software\Lordabex\AWS\Config", "language")))
        ToolTip1.SetToolTip(Me.btngetint, GetMsgByCode_Lang("_0169", GetRegKey("Software\Lordabex\AWS\Config", "language")))

        ' Preselects the fifth function entry as the default for the DB_ token.
        cmbFunc.SelectedIndex = 4
        Try
            ' All steps up to the channel selection share one Try, so a failure at any step skips
            ' the rest. On an empty sensor table, selecting index 0 throws and is swallowed, which
            ' leaves both channel combos empty.
            cmbHour.SelectedIndex = 12
            DatabaseLayer.GetKnownSensorsOfStation_WithoutMajazi(tblSensors, stWmocode, Now.Month)
            For j As Integer = 0 To tblSensors.Rows.Count - 1
                cmbChannel.Items.Add(tblSensors.Rows(j)("SensorAliasName"))
                cmbChannel2.Items.Add(tblSensors.Rows(j)("SensorAliasName"))
            Next
            cmbChannel.SelectedIndex = 0
            cmbChannel2.SelectedIndex = 0
        Catch ex As Exception

        End Try

        Try
            DatabaseLayer.GetStationLocatin(tblTabe, stWmocode)
            ' The values go both to the text boxes and to the module-level Heights and Latitud. An
            ' empty result throws on Rows(0), and all four stay unchanged.
            txtHeight.Text = tblTabe.Rows(0)("GPSHeight").ToString
            Heights = tblTabe.Rows(0)("GPSHeight").ToString
            txtLatitud.Text = tblTabe.Rows(0)("GPSLatitude").ToString
            Latitud = tblTabe.Rows(0)("GPSLatitude").ToString
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Inserts text at the caret and puts the caret right after it. The caret position is saved
    ''' first because assigning Text resets the selection. Selected text is not replaced, because
    ''' SelectionLength is ignored. Example: with "a+b" and the caret at 1, inserting " *" gives "a
    ''' *+b" with the caret at 3.
    ''' </summary>
    Sub Inserter(ByVal StringInTextBox As TextBox, ByVal InsertedText As String)
        Dim CurrentLocation As Integer
        CurrentLocation = StringInTextBox.SelectionStart
        StringInTextBox.Text = StringInTextBox.Text.Insert(CurrentLocation, InsertedText)
        StringInTextBox.SelectionStart = CurrentLocation + InsertedText.Length
    End Sub

    ''' <summary>
    ''' Marks the sensor type Virtual and selects AliasNames on both settings forms. Only the
    ''' frmChannelsSettingSonati steps and the sensor-type step are wrapped in Try. Errors on
    ''' frmChannelsSetting's alias and text boxes escape the handler.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            frmChannelsSetting.cmbSentype.SelectedItem = "Virtual"
            frmChannelsSettingSonati.cmbSentype.SelectedItem = "Virtual"
        Catch ex As Exception

        End Try

        frmChannelsSetting.cmbaliasname.SelectedItem = AliasNames

        Try
            frmChannelsSettingSonati.cmbaliasname.SelectedItem = AliasNames
        Catch ex As Exception
        End Try

        ' The shared formool value is set first, and every target text box is then filled from it.
        ' Both settings forms therefore receive the same string.
        ModuleWS.formool = txtFormula.Text
        frmChannelsSetting.txtFinalFormoola.Text = formool
        frmChannelsSetting.txtFormula.Text = formool

        Try
            frmChannelsSettingSonati.txtFinalFormoola.Text = formool
            frmChannelsSettingSonati.txtFormula.Text = formool
        Catch ex As Exception

        End Try

        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRadikal.Click
        ' Function buttons insert a leading space, the name and empty parentheses. The caret lands
        ' after ")", so the user must move it back to type the argument.
        Inserter(txtFormula, " sqrt()")

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSin.Click
        Inserter(txtFormula, " Sin()")
    End Sub

    Private Sub btnPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMosbat.Click
        Inserter(txtFormula, " +")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLN.Click
        Inserter(txtFormula, " ln()")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCos.Click
        Inserter(txtFormula, " cos()")
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManfi.Click
        Inserter(txtFormula, " -")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExp.Click
        ' Unlike the other function tokens, this one is inserted without parentheses.
        Inserter(txtFormula, " Exp")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTan.Click
        Inserter(txtFormula, " tan()")
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZarb.Click
        Inserter(txtFormula, " *")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog.Click
        Inserter(txtFormula, " Log()")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCot.Click
        Inserter(txtFormula, " cot()")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaghsim.Click
        Inserter(txtFormula, " /")
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaz.Click
        Inserter(txtFormula, " (")
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaste.Click
        Inserter(txtFormula, " )")
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDarsad.Click
        Inserter(txtFormula, " %")
    End Sub

    Private Sub btnAddChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddChannel.Click
        ' The channel token is "P_" plus the alias as shown, spaces included. For example, "Air
        ' Temperature" becomes " P_Air Temperature". If nothing is selected, the token is just "
        ' P_".
        Inserter(txtFormula, " P_" & cmbChannel.SelectedItem)

    End Sub

    Private Sub btnAddLatitud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLatitud.Click
        ' Latitude and height are inserted without a leading space, so they join directly onto the
        ' preceding text.
        Inserter(txtFormula, txtLatitud.Text)
    End Sub

    Private Sub btnAddHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddHeight.Click
        Inserter(txtFormula, txtHeight.Text)
    End Sub

    Private Sub btnAddConst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignPressureAdd.Click
        ' The text box contents are inserted as typed, with no numeric check. The same value is
        ' parsed only in btnFormula_Click.
        Inserter(txtFormula, " " & txtAsignPressure.Text)
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtFormula.Text = ""
    End Sub

    ''' <summary>
    ''' The two radio buttons are kept mutually exclusive here. Writing enables WriteGroup and
    ''' disables btnFormula; rbSelect_CheckedChanged does the reverse.
    ''' </summary>
    Private Sub rbWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWrite.CheckedChanged
        If rbWrite.Checked = True Then
            btnFormula.Enabled = False
            rbSelect.Checked = False
            WriteGroup.Enabled = True
        End If
    End Sub

    Private Sub btnAddDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDB.Click
        ' Produces " DB_<function>(<alias>,<hour>)". For example, function F, channel "Air
        ' Temperature" and hour 12 give " DB_F(Air Temperature,12)". Unlike btnAddChannel, the
        ' alias gets no P_ prefix. cmbHour.Text is used, so a typed hour is accepted as well as a
        ' listed one.
        Inserter(txtFormula, " DB_" & cmbFunc.SelectedItem & "(" & cmbChannel2.SelectedItem & "," & cmbHour.Text & ")")
    End Sub

    ''' <summary>
    ''' Both values share one Try. If the temperature fails to parse, pressure is also reset to 1
    ''' even if it parsed. CDbl uses the current culture's number format. The values are stored
    ''' before frmExistingFormula is shown.
    ''' </summary>
    Private Sub btnFormula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormula.Click
        Try
            pressureAsign = CDbl(txtAsignPressure.Text)
            tempasign = CDbl(txtAsignTemp.Text)
        Catch ex As Exception
            pressureAsign = 1
            tempasign = 1
        End Try

        frmExistingFormula.Show()
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInt.Click
        Inserter(txtFormula, " Int()")

    End Sub

    Private Sub btnSign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnabs.Click
        Inserter(txtFormula, " abs()")
    End Sub

    Private Sub btnMines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnneg.Click
        Inserter(txtFormula, " neg()")
    End Sub

    Private Sub btnPlus_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpos.Click
        Inserter(txtFormula, " pos()")
    End Sub

    ''' <summary>
    ''' Three-way comparison of a with k. Example: Sign(3, 5) = -1. If either argument is NaN, every
    ''' test is false and the function returns Integer's default, 0.
    ''' </summary>
    Function Sign(ByVal a As Double, ByVal k As Double) As Integer
        If a > k Then
            Sign = 1
        ElseIf a = k Then
            Sign = 0
        ElseIf a < k Then
            Sign = -1
        End If
    End Function

    ''' <summary>
    ''' Returns 1 only when a is strictly greater than k, so Mines(5, 5) = 0. A NaN argument also
    ''' gives 0.
    ''' </summary>
    Function Mines(ByVal a As Double, ByVal k As Double) As Integer
        If a > k Then
            Mines = 1
        ElseIf a <= k Then
            Mines = 0
        End If
    End Function

    ''' <summary>
    ''' Like Mines, but equality counts, so Plus(5, 5) = 1. A NaN argument gives 0.
    ''' </summary>
    Function Plus(ByVal a As Double, ByVal k As Double) As Integer
        If a >= k Then
            Plus = 1
        ElseIf a < k Then
            Plus = 0
        End If
    
    End Function

    Private Sub btnAsignTempAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignTempAdd.Click
        ' Inserts the raw temperature text after a space, mirroring the pressure constant button.
        Inserter(txtFormula, " " & txtAsignTemp.Text)
    End Sub

    Private Sub btnGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuide.Click
        ' The guide text is looked up by message code in the stored language each time the button
        ' is pressed.
        MsgBox(GetMsgByCode_Lang("_0170", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
    End Sub

    Private Sub btnWT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWT.Click
        ' The information message appears before insertion. The inserted call uses fixed channel
        ' aliases, not the combo selections.
        MsgBox(GetMsgByCode_Lang("_0171", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        Inserter(txtFormula, " wetbulbtemp( P_Air Temperature, P_Air Pressure, P_rel. Humidity)")
    End Sub

    Private Sub btnRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRound.Click
        Inserter(txtFormula, " round()")
    End Sub

    Private Sub btnlessthanzero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlessthanzero.Click
        Inserter(txtFormula, " lessthanzero()")
    End Sub

    Private Sub btnmorethanzero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmorethanzero.Click
        Inserter(txtFormula, " morethanzero()")
    End Sub

    Private Sub btnequalzero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnequalzero.Click
        Inserter(txtFormula, " equalzero()")
    End Sub

    Private Sub rbSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSelect.CheckedChanged
        If rbSelect.Checked = True Then
            btnFormula.Enabled = True
            rbWrite.Checked = False
            WriteGroup.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDew.Click
        MsgBox(GetMsgByCode_Lang("_0171", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        ' Inserted with no leading space. The second argument is a long expression built from the
        ' fixed air temperature and relative humidity alias tokens. That whole expression becomes
        ' part of the formula text.
        Inserter(txtFormula, "dewpoint(P_Air Temperature  ,P_rel. Humidity * 10 ^ (-7.90298 * (373.16 / (P_Air Temperature + 273.15) - 1) + 5.02808 * Log(373.16 / (P_Air Temperature + 273.15)) - 1.3816 * (10 ^ -7) * (10 ^ (11.344 * (1 - (P_Air Temperature + 273.15) / 373.16)) - 1) + 8.1328 * (10 ^ -3) * (10 ^ (-3.49149 * (373.16 / (P_Air Temperature + 273.15) - 1)) - 1) + Log(1013.246)) / 100)")
    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngetint.Click
        ' getint and fracttostring take their tooltip text from message codes _0169 and _0168.
        Inserter(txtFormula, " getint()")
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfracttostring.Click
        Inserter(txtFormula, " fracttostring()")
    End Sub


   ''' <summary>
   ''' Sets captions from the English resource. Everything shares one Try, so a missing resource
   ''' entry stops all later captions. setToFarsi assigns the same controls, so a new control needs
   ''' an entry in both.
   ''' </summary>
   Private Sub setToEnglish()
        Try
            rbWrite.Text = My.Resources.RsrcfrmFormulaEng.rbWrite

            rbSelect.Text = My.Resources.RsrcfrmFormulaEng.rbSelect
            btnAddChannel.Text = My.Resources.RsrcfrmFormulaEng.btnAddChannel
            btnAddLatitud.Text = My.Resources.RsrcfrmFormulaEng.btnAddLatitud
            btnAddHeight.Text = My.Resources.RsrcfrmFormulaEng.btnAddHeight
            btnAsignPressureAdd.Text = My.Resources.RsrcfrmFormulaEng.btnAsignPressureAdd
            btnAsignTempAdd.Text = My.Resources.RsrcfrmFormulaEng.btnAsignTempAdd
            btnAddDB.Text = My.Resources.RsrcfrmFormulaEng.btnAddDB
            btnClear.Text = My.Resources.RsrcfrmFormulaEng.btnClear
            btnFormula.Text = My.Resources.RsrcfrmFormulaEng.btnFormula


            btnAdd.Text = My.Resources.RsrcfrmFormulaEng.btnAdd

            Label1.Text = My.Resources.RsrcfrmFormulaEng.Label1
            Label3.Text = My.Resources.RsrcfrmFormulaEng.Label3
            Label4.Text = My.Resources.RsrcfrmFormulaEng.Label4
            Label2.Text = My.Resources.RsrcfrmFormulaEng.Label2
            Label5.Text = My.Resources.RsrcfrmFormulaEng.Label5
            Label8.Text = My.Resources.RsrcfrmFormulaEng.Label8
            Label6.Text = My.Resources.RsrcfrmFormulaEng.Label6
            Label7.Text = My.Resources.RsrcfrmFormulaEng.Label7

            btnGuide.Text = My.Resources.RsrcfrmFormulaEng.btnGuide
        Catch ex As Exception


        End Try
    End Sub

   ''' <summary>
   ''' Farsi counterpart of setToEnglish, with the same controls in the same order, read from the
   ''' Farsi resource.
   ''' </summary>
   Private Sub setToFarsi()
        Try


            rbWrite.Text = My.Resources.RsrcfrmFormulaFarsi.rbWrite

            rbSelect.Text = My.Resources.RsrcfrmFormulaFarsi.rbSelect
            btnAddChannel.Text = My.Resources.RsrcfrmFormulaFarsi.btnAddChannel
            btnAddLatitud.Text = My.Resources.RsrcfrmFormulaFarsi.btnAddLatitud
            btnAddHeight.Text = My.Resources.RsrcfrmFormulaFarsi.btnAddHeight
            btnAsignPressureAdd.Text = My.Resources.RsrcfrmFormulaFarsi.btnAsignPressureAdd
            btnAsignTempAdd.Text = My.Resources.RsrcfrmFormulaFarsi.btnAsignTempAdd
            btnAddDB.Text = My.Resources.RsrcfrmFormulaFarsi.btnAddDB
            btnClear.Text = My.Resources.RsrcfrmFormulaFarsi.btnClear
            btnFormula.Text = My.Resources.RsrcfrmFormulaFarsi.btnFormula


            btnAdd.Text = My.Resources.RsrcfrmFormulaFarsi.btnAdd

            Label1.Text = My.Resources.RsrcfrmFormulaFarsi.Label1
            Label3.Text = My.Resources.RsrcfrmFormulaFarsi.Label3
            Label4.Text = My.Resources.RsrcfrmFormulaFarsi.Label4
            Label2.Text = My.Resources.RsrcfrmFormulaFarsi.Label2
            Label5.Text = My.Resources.RsrcfrmFormulaFarsi.Label5
            Label8.Text = My.Resources.RsrcfrmFormulaFarsi.Label8
            Label6.Text = My.Resources.RsrcfrmFormulaFarsi.Label6
            Label7.Text = My.Resources.RsrcfrmFormulaFarsi.Label7

            btnGuide.Text = My.Resources.RsrcfrmFormulaFarsi.btnGuide
        Catch ex As Exception


        End Try
    End Sub
End Class
