' Builds a buoy observation report when Button1 is clicked, filling a fresh CLS_BUOY from registry
' settings under one config key, from form text boxes and from the rows of two list views, then
' showing the generated text in txtReport and building a BUFR edition 4 object from the same form.
' Each measured value is checked against monthly bounds from Choose_MinMax, with fixed ranges used
' when that lookup fails. Each group of settings is guarded on its own, so one failing value skips
' only its group. The two selection handlers enable the salinity and current add buttons only
' while a depth is selected.
Option Compare Text
Option Explicit On
Partial Public Class frmBuoy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole report on every click, so no value from an earlier click carries into the
    ''' new report.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Clearing is guarded with an empty catch so that a failure here cannot stop the
            ' report from being generated.
            txtReport.Clear()
        Catch ex As Exception

        End Try

        ' A new instance replaces the previous one, so parameters left unset because their guarded
        ' call failed stay unset rather than keeping old values.
        _buoy = New CLS_BUOY
        Try
            Try
                ' If reading the ID key throws, the MASA key is used instead. If that read also
                ' throws, control jumps to the outer catch, which logs the error, and no report is
                ' produced.
                _buoy.SetParameter(CLS_BUOY.Parameters.ID, GetRegKey("Software\Lordabex\AWS\Config", "ID"))
            Catch ex As Exception
                _buoy.SetParameter(CLS_BUOY.Parameters.ID, GetRegKey("Software\Lordabex\AWS\Config", "MASA"))
            End Try

            ' COR is the combo box's zero-based index, so the first entry sends 0 and no selection
            ' sends -1.
            _buoy.SetParameter(CLS_BUOY.Parameters.COR, comboCOR.SelectedIndex)
            _buoy.SetParameter(CLS_BUOY.Parameters.PressureAtStationLevel_ThreeHoursAgo, txtPressure3h.Text)
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_MaritimeZone, GetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw"))
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_BouyNumber, GetRegKey("Software\Lordabex\AWS\Config", "BoyeNum"))
            Dim reportDate As DateTime = Now
            ' From 23:31 to 23:59 the report is dated the next day; at exactly 23:30 it keeps
            ' today. The day, month and year below all come from reportDate, so a rollover at
            ' month or year end stays consistent.
            If Now.Hour = 23 And Now.Minute > 30 Then
                reportDate = Now.AddDays(1)
            End If
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_Day, reportDate.Day)
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_Month, reportDate.Month)
            ' Only the last digit of the year is kept; a year ending in 7 gives 7.
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_Year, reportDate.Year Mod 10)

            ' The hour comes from the text of the UTC combo, and the minute is always fixed at
            ' "00".
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_Hour, cmbUTC.Text)

            _buoy.SetParameter(CLS_BUOY.Parameters.S0_Minute, "00")
            Try
                ' When the wind speed unit key cannot be read, unit "1" is used.
                _buoy.SetParameter(CLS_BUOY.Parameters.S0_WindSpeedUnit, GetRegKey("Software\Lordabex\AWS\Config", "WSUnit"))
            Catch ex As Exception
                _buoy.SetParameter(CLS_BUOY.Parameters.S0_WindSpeedUnit, "1")
            End Try

            _buoy.SetParameter(CLS_BUOY.Parameters.S0_QuadrantOfTheGlobe, GetRegKey("Software\Lordabex\AWS\Config", "Mogheyat"))

            _buoy.SetParameter(CLS_BUOY.Parameters.S0_Latitude, GetRegKey("Software\Lordabex\AWS\Config", "Lat"))

            _buoy.SetParameter(CLS_BUOY.Parameters.S0_Longitude, GetRegKey("Software\Lordabex\AWS\Config", "Long"))
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_QualityControlIndicatorForPosition, txtQll.Text)
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_QualityControlIndicatorForTime, txtQt.Text)
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_LocationQualityClass, txtQAA.Text)
            _buoy.SetParameter(CLS_BUOY.Parameters.S1_QualityControlIndicator, txtQd_1.Text)

            _buoy.SetParameter(CLS_BUOY.Parameters.S1_PositionOfTheGroup, txtQx_1.Text)

            Try
                tblminmax = New DataTable
                tblminmax = Choose_MinMax("Wind Direction")
                ' Bounds come from the first row of the table that Choose_MinMax returns. An empty
                ' table makes Rows(0) throw, which logs the error and falls back to the fixed
                ' range below. If that fallback also throws, the parameter is left unset without
                ' any log entry.
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_WindDirection, txtWindDirection.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            Catch ex As Exception
                WriteLog("Wind Direction Bouy " & ex.Message)
                Try
                    _buoy.SetParameter(CLS_BUOY.Parameters.S1_WindDirection, txtWindDirection.Text, 0, 360)
                Catch ex1 As Exception

                End Try
            End Try
            Try
                tblminmax = New DataTable
                tblminmax = Choose_MinMax("Wind Speed")
                ' The fallback range for wind speed is 0 to 60.
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_WindSpeed, txtWindSpeed.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            Catch ex As Exception
                WriteLog("Wind speed Bouy " & ex.Message)
                Try
                    _buoy.SetParameter(CLS_BUOY.Parameters.S1_WindSpeed, txtWindSpeed.Text, 0, 60)
                Catch ex1 As Exception

                End Try
            End Try
            Try
                tblminmax = New DataTable
                tblminmax = Choose_MinMax("Air Temperature")
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_Temperature, txtAirTemperature.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

            Catch ex As Exception
                WriteLog("Air Temperature Bouy " & ex.Message)
                Try
                    _buoy.SetParameter(CLS_BUOY.Parameters.S1_Temperature, txtAirTemperature.Text, -50, 50)
                Catch ex1 As Exception

                End Try
            End Try
            Try
                tblminmax = New DataTable
                tblminmax = Choose_MinMax("DewPoint")
                ' Dew point tries three bounds in turn: its own monthly limits, then the air
                ' temperature limits, then a fixed range of -50 to 50.
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_DewPointTemperature, txtDewPoint.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

            Catch ex As Exception
                Try
                    tblminmax = New DataTable
                    tblminmax = Choose_MinMax("Air Temperature")
                    _buoy.SetParameter(CLS_BUOY.Parameters.S1_DewPointTemperature, txtDewPoint.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
                Catch ex11 As Exception
                    ' The logged message is the one from the first failure, not from the air
                    ' temperature retry.
                    WriteLog("Air Temperature , DewPoint Bouy " & ex.Message)
                    Try
                        _buoy.SetParameter(CLS_BUOY.Parameters.S1_DewPointTemperature, txtDewPoint.Text, -50, 50)
                    Catch ex1 As Exception

                    End Try
                End Try
            End Try
            Try
                tblminmax = New DataTable
                tblminmax = Choose_MinMax("rel. Humidity")
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_RelativeHumidity, txtRH.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            Catch ex As Exception
                WriteLog("rel. Humidity Bouy " & ex.Message)
                Try
                    _buoy.SetParameter(CLS_BUOY.Parameters.S1_RelativeHumidity, txtRH.Text, 1, 100)
                Catch ex1 As Exception

                End Try
            End Try
            Try
                tblminmax = New DataTable
                tblminmax = Choose_MinMax("Air Pressure")
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_StationLevelPressure, txtAirPressure.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            Catch ex As Exception
                WriteLog("Air Pressure Bouy " & ex.Message)
                Try
                    _buoy.SetParameter(CLS_BUOY.Parameters.S1_StationLevelPressure, txtAirPressure.Text, 680, 1100)
                Catch ex1 As Exception

                End Try
            End Try

            Try
                tblminmax = New DataTable
                tblminmax = Choose_MinMax("Air Pressure")
                ' Sea-level pressure is checked against the same Air Pressure bounds as station
                ' pressure. Both fall back to 680 to 1100.
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_AirPressureAtMeanSeaLevel, txtQFF.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            Catch ex As Exception
                WriteLog("txtQFF Bouy " & ex.Message)
                Try
                    _buoy.SetParameter(CLS_BUOY.Parameters.S1_AirPressureAtMeanSeaLevel, txtQFF.Text, 680, 1100)
                Catch ex1 As Exception

                End Try
            End Try
            Try
                ' All of the settings in this block share one guard. The first one that throws
                ' skips the rest of the block, up to and including the salinity method.
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_PressureTendencyOverThePastThreeHours, txtAirPressChangeChar.Text, 0, 8)
                _buoy.SetParameter(CLS_BUOY.Parameters.S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation, txtAirPressChange.Text, 0, 10)
                _buoy.SetParameter(CLS_BUOY.Parameters.S2_SeaSurfaceTemperature, txtSeaTemp.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S2_PeriodOfWaves_PwaPwa, txtWavePeriodSec.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S2_HeightOfWaves_HwaHwa, txtWaveHeight5.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S2_PeriodOfWaves_PwaPwaPwa, txtWavePeriod.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S2_HeightOfWaves_HwaHwaHwa, txtWaveHeight.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S2_QualityControlIndicator, txtQd_2.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S2_PositionOfTheGroup, txtQx_2.Text)

                _buoy.SetParameter(CLS_BUOY.Parameters.S3_QualityControlIndicatorForTemperatureOrSalinityProfile, txtQd1.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S3_QualityControlIndicatorForCurrentProfile, txtQd2.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S3_MethodOfSalinityOrDepthMeasurement, GetRegKey("Software\Lordabex\AWS\Config", "Shoori"))
            Catch ex As Exception

            End Try
            Try
                ' SetParameter is called once for each salinity row, in list order, with the first
                ' three columns of that row. A row with fewer than three sub-items throws and
                ' abandons the remaining rows and the whole current section below.
                For Each i As ListViewItem In ListView1.Items
                    _buoy.SetParameter(CLS_BUOY.Parameters.S3_Salinity, New String() {i.SubItems(0).Text, i.SubItems(1).Text, i.SubItems(2).Text})
                Next
                _buoy.SetParameter(CLS_BUOY.Parameters.S3_DurationAndTimeOfCurrentMeasurement, GetRegKey("Software\Lordabex\AWS\Config", "JaryanTime"))
                _buoy.SetParameter(CLS_BUOY.Parameters.S3_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement, GetRegKey("Software\Lordabex\AWS\Config", "Hazf"))

                ' Current rows are passed the same way as salinity rows, with three column texts
                ' for each row.
                For Each i As ListViewItem In ListView2.Items
                    _buoy.SetParameter(CLS_BUOY.Parameters.S3_Current, New String() {i.SubItems(0).Text, i.SubItems(1).Text, i.SubItems(2).Text})
                Next

            Catch ex As Exception
            End Try
            Try
                ' The quality indicators and the cable settings share one guard, so an error in
                ' any of them skips the ones after it.
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfThePressureMeasurement, txtQp.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfTheHousekeepingParameter, txtQ2.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfTheMeasurementOfTheWaterSurfaceTemperature, txtQtw.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfTheMeasurementOfAirTemperature, txtQ4.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfTheBuoySatelliteTransmission, txtQn.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfLocation, txtQl.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_LocationQualityClass, txtQa.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_IndicatorOfDepthCorrection, txtQz.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_HydrostaticPressureOfLowerEndOfCable, GetRegKey("Software\Lordabex\AWS\Config", "CanblePressure"))
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_LengthOfCable, GetRegKey("Software\Lordabex\AWS\Config", "CableLen"))
            Catch ex As Exception

            End Try
            Try
                ' When the buoy type key cannot be read, type "16" is used.
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_TypeOfBuoy, GetRegKey("Software\Lordabex\AWS\Config", "BtBt"))
            Catch ex As Exception
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_TypeOfBuoy, "16")

            End Try
            Try
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_TypeOfDrogue, GetRegKey("Software\Lordabex\AWS\Config", "xtxt"))
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_AnemometerHeightExpressedInDecimetres, GetRegKey("Software\Lordabex\AWS\Config", "WGaugeHeight"))
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_TypeOfAnemometer, GetRegKey("Software\Lordabex\AWS\Config", "BadNama"))
                ' Drift speed and drift direction come from the form, while the other values in
                ' this group come from the registry.
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_DriftingSpeed, txtSpeed.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_DriftDirectionOfTheBuoy, txtDirection.Text)
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_InformationOnTheEngineeringStatusOfTheBuoy, GetRegKey("Software\Lordabex\AWS\Config", "Engineering"))
                _buoy.SetParameter(CLS_BUOY.Parameters.S4_LengthOfTheCableAtWhichTheDrogueIsAttached, GetRegKey("Software\Lordabex\AWS\Config", "KableMahari"))

            Catch ex As Exception

            End Try
            ' The text report is generated only after every parameter has been set. The caret is
            ' then moved to the end of the box so that the last lines of the report are visible.
            txtReport.Text = _buoy.GenerateReport
            txtReport.Select(txtReport.TextLength, 0)
            txtReport.ScrollToCaret()

            Try
                ' The BUFR object is built after the text report and has its own guard, so a BUFR
                ' failure is logged but leaves the displayed text in place.
                _bufrBouy = New MDL_BUFR_CODES.CLS_BUOY_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
                _assign_bufr_parameters_buoy(_bufrBouy)
            Catch ex As Exception
                WriteLog("_bufrBouy err " & ex.Message)
            End Try
        Catch ex As Exception
            ' This handler is reached only by the unguarded calls, such as the ID fallback, the
            ' settings read directly from registry keys, or the quality fields read from text
            ' boxes before the measurements.
            WriteLog("Bouy report " & ex.Message)
        End Try

    End Sub
    Private Sub txtDepth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepth.SelectedIndexChanged
        ' SelectedIndex is -1 when no depth is selected, which disables the salinity add button.
        btnAddSalinity.Enabled = cmbDepth.SelectedIndex >= 0
    End Sub

    Private Sub txtDepth2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepth2.SelectedIndexChanged
        ' The current add button follows the same rule for the second depth combo.
        btnAddCurrent.Enabled = cmbDepth2.SelectedIndex >= 0

    End Sub

End Class
