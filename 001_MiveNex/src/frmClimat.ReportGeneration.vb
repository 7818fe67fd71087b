' Builds a monthly CLIMAT report from the form's text boxes when Button1 is clicked. Once the
' station and Section 1 guards pass, it puts a fresh clsCLIMAT into the form-level field
' clsCLIMATSSSS. It then fills Section0 through Section4 one property at a time, calls
' Generate_CLIMAT and shows the result in txtClimat. Each assignment has its own Try, so a blank
' or non-numeric box leaves only that property unset and raises its section's error flag, while
' the rest still fill. Averages with 10 or more missing days are first overwritten with "-" on the
' form and then sent as "1111".
Option Compare Text
Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole pipeline runs in one pass on the UI thread. It reads every text box as it stands,
    ''' including "-" markers written by an earlier click, so a second click reuses those markers
    ''' instead of the averages originally typed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Both guard branches are empty. A missing station code or name, or a Section 1 whose
        ' boxes are all blank, makes the click do nothing, with no message. The station name is
        ' checked here but is never written into the report object below.
        If txtStationCode.Text = "" Or txtStationName.Text = "" Then

        ElseIf txtAvgMaxTemp.Text = "" And txtAvgMinTemp.Text = "" And _
            txtAvgPressure.Text = "" And txtAvgQFF.Text = "" And txtRain1.Text = "" And _
            txtAvgTemp.Text = "" And txtAvgVaper.Text = "" And _
            txtEnheraf.Text = "" And txtNoDaysPressure.Text = "" And txtNoDaysRain.Text = "" And _
            txtNoDaysSunShine.Text = "" And txtNoDaysTemp.Text = "" And txtNoDaysTempMax.Text = "" And _
            txtNoDaysTempMin.Text = "" And txtNoDaysVaper.Text = "" And txtPercentSunShine.Text = "" And _
            txtSumRain.Text = "" And txtSumSunShine.Text = "" Then

        Else
            ' A new clsCLIMAT replaces whatever clsCLIMATSSSS held, so no value from an earlier
            ' click carries into this report. Any property whose assignment fails below keeps this
            ' fresh object's default.
            clsCLIMATSSSS = New clsCLIMAT


            ' Section 0 takes month, year and WMO station code straight from the controls. If any
            ' of the three setters throws, a message box appears and the remaining setters in this
            ' block are skipped, but generation still continues.
            Try
                clsCLIMATSSSS.Section0.Month_2Digit = cmbMonth.Text
                clsCLIMATSSSS.Section0.Year_4Digit = cmbYear.Text
                clsCLIMATSSSS.Section0.WMOCode = txtStationCode.Text
            Catch ex As Exception
                MsgBox("بخش 0")
            End Try

            ' Each block in this run blanks a Section 1 average with "-" when its missing-days
            ' count is 10 or more. For example, txtNoDaysPressure = "12" turns txtAvgPressure into
            ' "-", which Section 1 then encodes as "1111". Comparing Text with the number 10
            ' converts the text to a number, so an empty or non-numeric count throws, is
            ' swallowed, and the average stays as typed.
            Try
                If txtNoDaysPressure.Text >= 10 Then
                    txtAvgPressure.Text = "-"
                End If
            Catch ex As Exception

            End Try
            Try
                ' Ten or more missing rain days blank both the rainy-day count and the rain sum.
                If txtNoDaysRain.Text >= 10 Then
                    txtRain1.Text = "-"
                    txtSumRain.Text = "-"
                End If
            Catch ex As Exception

            End Try
            ' Only the sunshine sum is blanked. txtPercentSunShine is left untouched and is still
            ' sent below.
            Try
                If txtNoDaysSunShine.Text >= 10 Then
                    txtSumSunShine.Text = "-"
                End If
            Catch ex As Exception

            End Try
            ' The same threshold applies to the mean, maximum and minimum temperature and to the
            ' vapour pressure averages. These writes change the visible text boxes, so the typed
            ' values are gone from the form after the click.
            Try
                If txtNoDaysTemp.Text >= 10 Then
                    txtAvgTemp.Text = "-"
                End If
            Catch ex As Exception

            End Try
            Try
                If txtNoDaysTempMax.Text >= 10 Then
                    txtAvgMaxTemp.Text = "-"
                End If
            Catch ex As Exception

            End Try
            Try
                If txtNoDaysTempMin.Text >= 10 Then
                    txtAvgMinTemp.Text = "-"
                End If
            Catch ex As Exception

            End Try
            Try
                If txtNoDaysVaper.Text >= 10 Then
                    txtAvgVaper.Text = "-"
                End If
            Catch ex As Exception

            End Try

            'Section1-----------------------------
            Dim S1Error As Boolean = False
            ' Section 1: every "-" placeholder, whether produced above or typed by the user, is
            ' sent as the literal "1111". Any other text goes to the property unchanged, and a
            ' setter that rejects it only sets S1Error.
            Try
                If txtAvgTemp.Text = "-" Then
                    clsCLIMATSSSS.Section1.AirTemp_Monthly_Average = "1111"

                Else
                    clsCLIMATSSSS.Section1.AirTemp_Monthly_Average = txtAvgTemp.Text
                End If
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                ' QFF has no missing-days check, so it is always copied as typed.
                clsCLIMATSSSS.Section1.QFF_Monthly_Average = txtAvgQFF.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                If txtAvgPressure.Text = "-" Then
                    clsCLIMATSSSS.Section1.QFE_Monthly_Average = "1111"
                Else
                    clsCLIMATSSSS.Section1.QFE_Monthly_Average = txtAvgPressure.Text
                End If
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                If txtAvgMaxTemp.Text = "-" Then
                    clsCLIMATSSSS.Section1.AirTemp_Max_Monthly_Average = "1111"
                Else
                    clsCLIMATSSSS.Section1.AirTemp_Max_Monthly_Average = txtAvgMaxTemp.Text
                End If
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                If txtAvgMinTemp.Text = "-" Then
                    clsCLIMATSSSS.Section1.AirTemp_Min_Monthly_Average = "1111"
                Else
                    clsCLIMATSSSS.Section1.AirTemp_Min_Monthly_Average = txtAvgMinTemp.Text
                End If
            Catch ex As Exception
                S1Error = True
            End Try
           
            Try
                If txtAvgVaper.Text = "-" Then
                    clsCLIMATSSSS.Section1.Evaporation_Pressure_Monthly_Average = "1111"
                Else
                    clsCLIMATSSSS.Section1.Evaporation_Pressure_Monthly_Average = txtAvgVaper.Text
                End If
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                If txtSumRain.Text = "-" Then
                    clsCLIMATSSSS.Section1.Rain_Amount_Monthly_Sum = "1111"
                Else
                    ' This is a numeric comparison. Values below 1, e.g. "0.4", keep their decimal
                    ' text, while larger ones are rounded to a whole number by CInt, e.g. "12.6"
                    ' becomes "13". An empty box fails the conversion and leaves the property
                    ' unset.
                    If txtSumRain.Text < 1 Then
                        clsCLIMATSSSS.Section1.Rain_Amount_Monthly_Sum = txtSumRain.Text
                    Else
                        clsCLIMATSSSS.Section1.Rain_Amount_Monthly_Sum = CStr(CInt(txtSumRain.Text))
                    End If

                End If
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                ' The rainy-day count uses the same "1111" marker. It becomes "-" when 10 or more
                ' rain days are missing.
                If txtRain1.Text = "-" Then
                    clsCLIMATSSSS.Section1.Rainy_Days_Number = "1111"
                Else
                    clsCLIMATSSSS.Section1.Rainy_Days_Number = txtRain1.Text
                End If

            Catch ex As Exception
                S1Error = True
            End Try
            Try
                ' The missing-day counts go through as raw text, even when they were large enough
                ' to blank the matching average above.
                clsCLIMATSSSS.Section1.Lost_Days_From_Sunshine = txtNoDaysSunShine.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                clsCLIMATSSSS.Section1.Missing_Air_Pressure = txtNoDaysPressure.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                clsCLIMATSSSS.Section1.Lost_Days_From_Rain = txtNoDaysRain.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                clsCLIMATSSSS.Section1.Missing_Temperature = txtNoDaysTemp.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                clsCLIMATSSSS.Section1.Lost_Days_From_Max_Temp = txtNoDaysTempMax.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                clsCLIMATSSSS.Section1.Lost_Days_From_Min_Temp = txtNoDaysTempMin.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                clsCLIMATSSSS.Section1.Lost_Days_From_Evaporation_Pressure = txtNoDaysVaper.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                clsCLIMATSSSS.Section1.AirTemp_Monthly_Standard_Daviation = txtEnheraf.Text
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                ' Rain_Redundancy comes from the registry value Panjak via GetRegKey rather than
                ' from the form. Here it is taken as text, while Section 2 forces the same value
                ' through CInt.
                clsCLIMATSSSS.Section1.Rain_Redundancy = CStr(GetRegKey("Software\Lordabex\AWS\Config", "Panjak"))
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                ' CLng rounds the percentage to a whole number, e.g. "47.6" gives "48". An empty
                ' box throws and leaves SunShinePercent unset.
                clsCLIMATSSSS.Section1.SunShinePercent = CStr(CLng(txtPercentSunShine.Text))
            Catch ex As Exception
                S1Error = True
            End Try
            Try
                ' A "-" sunshine total becomes "1111". Any other value is rounded to a whole
                ' number by CLng, so "203.4" is sent as "203".
                If txtSumSunShine.Text = "-" Then
                    clsCLIMATSSSS.Section1.SunShine = "1111"
                Else
                    clsCLIMATSSSS.Section1.SunShine = CStr(CLng((txtSumSunShine.Text)))
                End If
            Catch ex As Exception
                S1Error = True
            End Try

            If S1Error = True Then

            End If

            'Section2-----------------------------
            Dim S2Error As Boolean = False
            ' Section 2: Section2_Insert is set to True before any field, regardless of whether
            ' the fields below succeed. The assignments sit inside one outer Try, but each also
            ' has its own, so one bad box does not skip the others.
            Try
                clsCLIMATSSSS.Section2.Section2_Insert = True
                Try
                    clsCLIMATSSSS.Section2.AirTemp_Max_Monthly_Average = txt2TempAvgMax.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.AirTemp_Min_Monthly_Average = txt2TempAvgMin.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.AirTemp_Monthly_Average = txt2TempAvg.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.AirTemp_Monthly_Standard_Daviation = txt2Enheraf.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.End_Ref_Year = txt2YearFinish.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Evaporation_Pressure_Monthly_Average = txt2VaperAvg.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Num_Of_Air_Temperature_Without_ref = txt2YearNoTemp.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Num_Of_Evaporation_Pressure_Without_ref = txt2YearNoVaper.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Num_Of_Max_Temperature_Without_ref = txt2YearNoMaxTemp.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Num_Of_Normal_Pressure_Without_ref = txt2YearNoPressure.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Num_Of_Rain_Without_ref = txt2YaerNoRain.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Num_Of_Sunshine_Without_ref = txt2YearNoSunShine.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.QFE_Monthly_Average = txt2PressureAvg.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try


                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    
                    ' Unlike Section 1 there is no "-" case here, so a "-" or empty box fails the
                    ' numeric comparison and sets S2Error. Otherwise the same under-1 rule
                    ' applies: "0.2" is kept as text and "35.7" becomes "36".
                    If txt2SumRain.Text < 1 Then
                        clsCLIMATSSSS.Section2.Rain_Amount_Monthly_Sum = txt2SumRain.Text
                    Else
                        clsCLIMATSSSS.Section2.Rain_Amount_Monthly_Sum = CStr(CInt(txt2SumRain.Text))
                    End If
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.QFF_Monthly_Average = txt2QFF.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    ' A registry value that cannot be converted to a number fails here and sets
                    ' S2Error, even though Section 1 accepted the same value as text. A decimal
                    ' value is rounded to a whole number first.
                    clsCLIMATSSSS.Section2.Rain_Redundancy = CStr(CInt(GetRegKey("Software\Lordabex\AWS\Config", "Panjak")))
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Rainy_Days_Number = txt2Rain1.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    clsCLIMATSSSS.Section2.Start_Ref_Year = txt2YearStart.Text
                Catch ex As Exception
                    S2Error = True
                End Try
                Try
                    ' An empty sunshine average is passed on as the empty string instead of making
                    ' CLng throw. Any other text is rounded to a whole number, e.g. "3120.6"
                    ' becomes "3121".
                    If txt2SumSunShine.Text = "" Then
                        clsCLIMATSSSS.Section2.Sunshine_Average_in_30_Yearsas = txt2SumSunShine.Text
                    Else
                        clsCLIMATSSSS.Section2.Sunshine_Average_in_30_Yearsas = CStr(CLng(txt2SumSunShine.Text))
                    End If
                Catch ex As Exception
                    S2Error = True
                End Try
            Catch ex As Exception
                S2Error = True
            End Try
            If S2Error = True Then

            End If

            'Section3-----------------------------
            Dim S3Error As Boolean = False
            ' Section 3 copies as typed the day counts for visibility, temperature, rain, snow
            ' depth and wind-speed thresholds. Section3_Insert shares a Try with the 1000 m count,
            ' so a failure setting the flag also skips that count.
            Try
                clsCLIMATSSSS.Section3.Section3_Insert = True
                clsCLIMATSSSS.Section3.Number_Of_Days_Horiz_Saw_less_1000m = txt3DayDid1000.Text

            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Horiz_Saw_less_100m = txt3DayDid100.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Horiz_Saw_less_50m = txt3DayDid50.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Max_Temp_Less_0 = txt3DayTempMax0.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Min_Temp_Less_0 = txt3DayTempMin0.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Rain_More_10mm = txt3DayRain10.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Rain_More_1mm = txt3DayRain1.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Rain_More_50mm = txt3DayRain50.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Rain_More_5mm = txt3DayRain5.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Rain_More_100mm = txt3DayRain100.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Rain_More_150mm = txt3DayRain150.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Snow_Height_More_0cm = txt3DayBarf0.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Snow_Height_More_10cm = txt3DayBarf10.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Snow_Height_More_1cm = txt3DayBarf1.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Snow_Height_More_50cm = txt3DayBarf50.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Temp_Greater_25 = txt3DayTemp25.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Temp_Greater_30 = txt3DayTemp30.Text
            Catch ex As Exception
                S3Error = True
            End Try

            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Temp_Greater_35 = txt3DayTemp35.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Temp_Greater_40 = txt3DayTemp40.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Wind_Speed_Greater_10mpers = txt3DayWS10.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Wind_Speed_Greater_20mpers = txt3DayWS20.Text
            Catch ex As Exception
                S3Error = True
            End Try
            Try
                clsCLIMATSSSS.Section3.Number_Of_Days_Wind_Speed_Greater_30mpers = txt3DayWS30.Text
            Catch ex As Exception
                S3Error = True
            End Try
            If S3Error = True Then

            End If

            'Section4------------------------
            Dim S4Error As Boolean = False
            ' Section 4 holds the month's extremes with their days and reading hours, plus hail
            ' and thunderstorm day counts. As in Section 3, the insert flag shares a Try with the
            ' first field, here the day of the highest average temperature.
            Try
                clsCLIMATSSSS.Section4.Section4_Insert = True
                clsCLIMATSSSS.Section4.Day_Of_Max_Avg_Temp = txt4MaxAvgTempDay.Text

            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Day_Of_Max_Gusty = txt4MaxWSDay.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Day_Of_Max_Precipitation = txt4MaxRainDay.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Day_Of_Max_Temp = txt4MaxTempDay.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Day_Of_Min_Avg_Temp = txt4MinAvgTempDay.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Day_Of_Min_Temp = txt4MinTempDay.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Hour_Of_Read_Max_Temp = txt4TempMaxRead.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Hour_Of_Read_Min_Temp = txt4TempMinRead.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                ' Under Option Compare Text this is a string comparison against "1", not a numeric
                ' one. Either branch passes the text through unrounded, unlike the rain sums in
                ' Sections 1 and 2.
                If txt4MaxRain.Text < "1" Then
                    clsCLIMATSSSS.Section4.Max_Daily_Precipitation_in_Month = txt4MaxRain.Text
                Else
                    clsCLIMATSSSS.Section4.Max_Daily_Precipitation_in_Month = txt4MaxRain.Text
                End If
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Max_Gusty_in_Month = txt4Gasti.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Max_Of_Avg_Temp_in_Month = txt4MaxAvgTemp.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Max_Of_Temp_in_Month = txt4MaxTemp.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                ' The temperature reading method, and further down the wind measuring spec, come
                ' from the registry values Harart and IW rather than from the form.
                clsCLIMATSSSS.Section4.Method_Of_Temperature_Reading = CStr(GetRegKey("Software\Lordabex\AWS\Config", "Harart"))
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Min_Of_Avg_Temp_in_Month = txt4MinAvgTemp.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Min_Of_Temp_in_Month = txt4MinTemp.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Number_Of_Days_With_Hail = txt4DayTagarg.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Number_Of_Days_With_Storm_Thunder = txt4DayToofan.Text
            Catch ex As Exception
                S4Error = True
            End Try
            Try
                clsCLIMATSSSS.Section4.Wind_Measuring_Spec = CStr(GetRegKey("Software\Lordabex\AWS\Config", "IW"))
            Catch ex As Exception
                S4Error = True
            End Try
            If S3Error = True Then

            End If

            ' Generate_CLIMAT builds the message from whichever properties were set. Moving the
            ' selection to the end of the text and scrolling to the caret keeps the last part of
            ' the message in view.
            txtClimat.Text = clsCLIMATSSSS.Generate_CLIMAT()
            txtClimat.Select(txtClimat.TextLength, 0)
            txtClimat.ScrollToCaret()

            Dim dateTimenow As Date = Now

            ' The notice appears only when the selected month item equals the current month
            ' number. The year is not compared, so choosing the current month of any year triggers
            ' it. The text is looked up by code _0035 in the language stored in the registry.
            If dateTimenow.Month = cmbMonth.SelectedItem Then
                MsgBox(GetMsgByCode_Lang("_0035", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), MsgBoxStyle.Information)
            End If
        End If
    End Sub
End Class
