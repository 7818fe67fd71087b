' Recalculates a form's linked weather readings whenever one of the watched boxes changes: QFE and
' its correction, relative humidity, vapour pressure, wet-bulb temperature, QNH in hPa and inches,
' and dew point. Each value is read from the box's Tag, which holds the unrounded number, and
' falls back to the box's Text; -9999 marks an empty field. Static copies of the previous run's
' values let each formula run only when one of its inputs has changed. The focused box is never
' recomputed or overwritten, so what the user types wins. Results go back to the Tags unrounded
' and to the Texts rounded, and a static flag keeps the TextChanged events this raises from
' starting the calculation again.
Option Compare Text

Imports MiveNex.MDL_Compute
Imports MiveNex.MDL_Main

Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared TextChanged handler for the input boxes. Writing results into the other boxes raises
    ''' TextChanged again, and the run_ guard absorbs those events.
    ''' </summary>
    Private Sub _calc(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRH.TextChanged, txtAssignetTemp.TextChanged, txtWetTemperature.TextChanged, txtReadPressure.TextChanged, txtQFE.TextChanged, txtAirTemp.TextChanged

        ' Re-entrancy flag kept across calls. It is set for the whole calculation, so TextChanged
        ' events raised by its own Text assignments return at once.
        Static run_ As Boolean = False

        Try

            ' A Clear button that has focus also suppresses recalculation, so emptying the fields
            ' does not refill them from derived values.
            If run_ = True OrElse btnClear.Focused Then
                Return
            Else
                run_ = True
            End If


            ' Values from the end of the previous run, rounded as they were displayed. Each
            ' formula compares its inputs against these to decide whether anything changed. -9999
            ' means never set.
            Static DEWPOINT_OLD As Double = -9999
            Static AIRTEMP_OLD As Double = -9999
            Static QFE_OLD As Double = -9999
            Static RH_OLD As Double = -9999
            Static HEIGHT_OLD As Double = -9999
            Static WETTEMPERATURE_OLD As Double = -9999
            Static Latitude_OLD As Double = -9999
            Static VAPORPRESSURE_OLD As Double = -9999
            Static READPRESSURE_OLD As Double = -9999
            Static ASSIGNETTEMP_OLD As Double = -9999
            Static QNH_OLD As Double = -9999
            Static QNH_inch_OLD As Double = -9999


            ' The box being typed in is the authoritative source, so its raw text replaces any
            ' stored full-precision value before the values are read.
            If txtDewPoint.Focused Then
                txtDewPoint.Tag = txtDewPoint.Text
            End If

            If txtAirTemp.Focused Then
                txtAirTemp.Tag = txtAirTemp.Text
            End If

            If txtQFE.Focused Then
                txtQFE.Tag = txtQFE.Text
            End If

            If txtRH.Focused Then
                txtRH.Tag = txtRH.Text
            End If

            If txtWetTemperature.Focused Then
                txtWetTemperature.Tag = txtWetTemperature.Text
            End If

            If txtSP.Focused Then
                txtSP.Tag = txtSP.Text
            End If

            If txtReadPressure.Focused Then
                txtReadPressure.Tag = txtReadPressure.Text
            End If

            If txtAssignetTemp.Focused Then
                txtAssignetTemp.Tag = txtAssignetTemp.Text
            End If

            If txtQNH.Focused Then
                txtQNH.Tag = txtQNH.Text
            End If

            If txtQNH_inch.Focused Then
                txtQNH_inch.Tag = txtQNH_inch.Text
            End If


            ' Each value comes from the Tag when it holds non-blank text, otherwise from the Text,
            ' and is -9999 if the Text is empty. Val reads only the leading number, so "abc" gives
            ' 0, not the sentinel, and " 12.5x" gives 12.5.
            Dim DewPoint As Double = IIf(txtDewPoint.Tag Is Nothing OrElse txtDewPoint.Tag.Trim = "", IIf(txtDewPoint.Text = "", -9999, Val(txtDewPoint.Text)), Val(txtDewPoint.Tag))
            Dim AirTemp As Double = IIf(txtAirTemp.Tag Is Nothing OrElse txtAirTemp.Tag.Trim = "", IIf(txtAirTemp.Text = "", -9999, Val(txtAirTemp.Text)), Val(txtAirTemp.Tag))
            Dim QFE As Double = IIf(txtQFE.Tag Is Nothing OrElse txtQFE.Tag.Trim = "", IIf(txtQFE.Text = "", -9999, Val(txtQFE.Text)), Val(txtQFE.Tag))
            Dim RH As Double = IIf(txtRH.Tag Is Nothing OrElse txtRH.Tag.Trim = "", IIf(txtRH.Text = "", -9999, Val(txtRH.Text)), Val(txtRH.Tag))
            Dim WetTemperature As Double = IIf(txtWetTemperature.Tag Is Nothing OrElse txtWetTemperature.Tag.Trim = "", IIf(txtWetTemperature.Text = "", -9999, Val(txtWetTemperature.Text)), Val(txtWetTemperature.Tag))

            ' Latitude comes from configuration, not from a box, and also becomes -9999 when
            ' blank.
            Dim Latitude As Double = IIf(mdlConfig.stLattittude Is Nothing OrElse mdlConfig.stLattittude.Trim = "", IIf(mdlConfig.stLattittude = "", -9999, Val(mdlConfig.stLattittude)), Val(mdlConfig.stLattittude))
            Dim VAPORPRESSURE As Double = IIf(txtSP.Tag Is Nothing OrElse txtSP.Tag.Trim = "", IIf(txtSP.Text = "", -9999, Val(txtSP.Text)), Val(txtSP.Tag))

            Dim READPRESSURE As Double = IIf(txtReadPressure.Tag Is Nothing OrElse txtReadPressure.Tag.Trim = "", IIf(txtReadPressure.Text = "", -9999, Val(txtReadPressure.Text)), Val(txtReadPressure.Tag))
            Dim ASSIGNETTEMP As Double = IIf(txtAssignetTemp.Tag Is Nothing OrElse txtAssignetTemp.Tag.Trim = "", IIf(txtAssignetTemp.Text = "", -9999, Val(txtAssignetTemp.Text)), Val(txtAssignetTemp.Tag))

            Dim QNH As Double = IIf(txtQNH.Tag Is Nothing OrElse txtQNH.Tag.Trim = "", IIf(txtQNH.Text = "", -9999, Val(txtQNH.Text)), Val(txtQNH.Tag))
            Dim QNH_inch As Double = IIf(txtQNH_inch.Tag Is Nothing OrElse txtQNH_inch.Tag.Trim = "", IIf(txtQNH_inch.Text = "", -9999, Val(txtQNH_inch.Text)), Val(txtQNH_inch.Tag))

            ' Three passes let a value computed late in one pass feed the earlier steps in the
            ' next. For example, a dew point found at the end can drive vapour pressure next time.
            ' The _OLD values stay fixed during the loop, so the change tests are against the
            ' previous run.
            For i = 1 To 3

                If Not txtQFE.Focused Then

                    ' QFE is derived only when read pressure, assigned temperature, station height
                    ' and latitude are all present, and one of pressure, temperature or latitude
                    ' differs from the last run.
                    If READPRESSURE <> -9999 AndAlso ASSIGNETTEMP <> -9999 AndAlso mdlConfig.stHeight <> -9999 AndAlso Latitude <> -9999 AndAlso (READPRESSURE <> READPRESSURE_OLD OrElse ASSIGNETTEMP <> ASSIGNETTEMP_OLD OrElse Latitude <> Latitude_OLD) Then
                        QFE = CLS_Compute.DQFE(READPRESSURE, ASSIGNETTEMP, mdlConfig.stHeight, Latitude)
                        ' The correction shown is the difference between derived QFE and raw read
                        ' pressure, rounded to one decimal. QFE 1009.84 with read pressure 1008.2
                        ' displays 1.6.
                        txtQFE_COR.Text = MyMath.round(QFE - READPRESSURE, 1, CType(2, MidpointRounding))
                    End If

                Else  'txtQFE.Focused

                    If READPRESSURE <> -9999 AndAlso ASSIGNETTEMP <> -9999 AndAlso QFE = READPRESSURE_OLD Then

                    End If
                End If

                Try
                    If Not txtRH.Focused Then
                        ' With a humidity sensor present and the rbKhokar registry setting true,
                        ' RH is taken from the box text instead of being computed. If that text
                        ' cannot convert, for example when it is empty, the empty Catch keeps the
                        ' RH read earlier.
                        If mduMain.DatabaseLayer.IsExistSensor("rel. Humidity") And mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") = True Then
                            RH = txtRH.Text
                        Else

                            ' Psychrometric RH needs dry-bulb temperature, wet-bulb temperature
                            ' and QFE, and runs only when at least one of them changed.
                            If AirTemp <> -9999 AndAlso WetTemperature <> -9999 AndAlso QFE <> -9999 AndAlso (AirTemp <> AIRTEMP_OLD OrElse WetTemperature <> WETTEMPERATURE_OLD OrElse QFE <> QFE_OLD) Then
                                RH = CLS_Compute.RELATIVEHUMIDITY(AirTemp, WetTemperature, QFE)
                            End If
                        End If
                    End If

                Catch ex As Exception
                End Try
                ' Vapour pressure takes the first source that applies: dry and wet bulb with QFE,
                ' then a changed dew point, then air temperature with RH. So a changed wet bulb
                ' takes precedence over a changed dew point.
                If Not txtSP.Focused Then
                    If AirTemp <> -9999 AndAlso WetTemperature <> -9999 AndAlso QFE <> -9999 AndAlso (AirTemp <> AIRTEMP_OLD OrElse WetTemperature <> WETTEMPERATURE_OLD OrElse QFE <> QFE_OLD) Then
                        VAPORPRESSURE = CLS_Compute.VAPORPRESSURE(AirTemp, WetTemperature, QFE)
                    ElseIf DewPoint <> -9999 AndAlso DewPoint <> DEWPOINT_OLD Then
                        VAPORPRESSURE = CLS_Compute.Vapor_Pressure(DewPoint)
                    ElseIf AirTemp <> -9999 AndAlso RH <> -9999 AndAlso (AirTemp <> AIRTEMP_OLD OrElse RH <> RH_OLD) Then
                        VAPORPRESSURE = CLS_Compute.Vapor_Pressure(AirTemp, RH)
                    End If
                End If


                Try
                    If Not txtWetTemperature.Focused Then
                        ' With a wet-temperature sensor configured, the latest stored sensor
                        ' reading replaces the value, rounded to two decimals. An empty result
                        ' table makes Rows(0) throw, and the Catch below logs it.
                        If mduMain.DatabaseLayer.IsExistSensor("wet Temperature") And mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") = True Then
                            mduMain.DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(mduMain.tblValue, mdlConfig.stWmocode, "wet Temperature")
                            WetTemperature = Math.Round(CSng(mduMain.tblValue.Rows(0).Item("SensorValue")), 2)
                            mduMain.WriteLog("wet temperature metar" & WetTemperature)
                        Else
                            ' Otherwise wet-bulb temperature is derived from air temperature, QFE
                            ' and RH when any of them changed.
                            If AirTemp <> -9999 AndAlso QFE <> -9999 AndAlso RH <> -9999 AndAlso (AirTemp <> AIRTEMP_OLD OrElse QFE <> QFE_OLD OrElse RH <> RH_OLD) Then
                                WetTemperature = CLS_Compute.Wet_Bulb_Temperature(AirTemp, QFE, RH)
                                mduMain.WriteLog("wet temperature metar" & WetTemperature)
                            End If
                        End If

                    End If
                Catch ex As Exception
                    mduMain.WriteLog("wet temperature metar error=" & ex.Message)

                End Try

                ' QNH follows a changed QFE first. Only when QFE has not changed does a changed
                ' inches value drive it, so the two QNH boxes do not fight.
                If Not txtQNH.Focused Then
                    If QFE <> -9999 AndAlso mdlConfig.stHeight <> -9999 AndAlso QFE <> QFE_OLD Then
                        QNH = CLS_Compute.QNH(QFE, mdlConfig.stHeight)
                    ElseIf QNH_inch <> -9999 AndAlso QNH_inch <> QNH_inch_OLD Then
                        ' Converts inches of mercury back to hPa with the same factor used below:
                        ' 29.92 / 0.02953 gives about 1013.2.
                        QNH = QNH_inch / 0.02953
                    End If
                End If

                ' Keeps the inches box in step with QNH. 1013.2 * 0.02953 gives 29.92.
                If Not txtQNH_inch.Focused Then
                    If QNH <> -9999 AndAlso QNH <> QNH_OLD Then
                        QNH_inch = QNH * 0.02953
                    End If
                End If


                ' Dew point is derived last from air temperature and vapour pressure, so in a
                ' later pass it reflects the vapour pressure computed in this one.
                If Not txtDewPoint.Focused Then
                    If AirTemp <> -9999 AndAlso VAPORPRESSURE <> -9999 AndAlso (AirTemp <> AIRTEMP_OLD OrElse VAPORPRESSURE <> VAPORPRESSURE_OLD) Then
                        DewPoint = CLS_Compute.DEWPOINT(AirTemp, VAPORPRESSURE)
                    End If
                End If
            Next

            ' The stored previous values are rounded to the precision shown in the boxes: one
            ' decimal for most, two for latitude, vapour pressure and inches. These rounded
            ' numbers are also what gets displayed below.
            DEWPOINT_OLD = MyMath.round(DewPoint, 1, CType(2, MidpointRounding))

            AIRTEMP_OLD = MyMath.round(AirTemp, 1, CType(2, MidpointRounding))

            QFE_OLD = MyMath.round(QFE, 1, CType(2, MidpointRounding))
            RH_OLD = MyMath.round(RH, 1, CType(2, MidpointRounding))

            If HEIGHT_OLD <> -9999 Then
                HEIGHT_OLD = MyMath.round(mdlConfig.stHeight, 1, CType(2, MidpointRounding))
            End If

            WETTEMPERATURE_OLD = MyMath.round(WetTemperature, 1, CType(2, MidpointRounding))

            Latitude_OLD = MyMath.round(Latitude, 2, CType(2, MidpointRounding))

            VAPORPRESSURE_OLD = MyMath.round(VAPORPRESSURE, 2, CType(2, MidpointRounding))

            READPRESSURE_OLD = MyMath.round(READPRESSURE, 1, CType(2, MidpointRounding))

            ASSIGNETTEMP_OLD = MyMath.round(ASSIGNETTEMP, 1, CType(2, MidpointRounding))

            QNH_OLD = MyMath.round(QNH, 1, CType(2, MidpointRounding))
            QNH_inch_OLD = MyMath.round(QNH_inch, 2, CType(2, MidpointRounding))

            ' Tags keep the unrounded results so the next run computes from full precision rather
            ' than from displayed text. An empty Tag makes the next run fall back to the Text.
            txtDewPoint.Tag = IIf(DewPoint = -9999, "", CStr(DewPoint))
            txtAirTemp.Tag = IIf(AirTemp = -9999, "", CStr(AirTemp))
            txtQFE.Tag = IIf(QFE = -9999, "", CStr(QFE))
            txtRH.Tag = IIf(RH = -9999, "", CStr(RH))
            txtWetTemperature.Tag = IIf(WetTemperature = -9999, "", CStr(WetTemperature))
            txtSP.Tag = IIf(VAPORPRESSURE = -9999, "", CStr(VAPORPRESSURE))
            txtReadPressure.Tag = IIf(READPRESSURE = -9999, "", CStr(READPRESSURE))
            txtAssignetTemp.Tag = IIf(ASSIGNETTEMP = -9999, "", CStr(ASSIGNETTEMP))
            txtQNH.Tag = IIf(QNH = -9999, "", CStr(QNH))
            txtQNH_inch.Tag = IIf(QNH_inch = -9999, "", CStr(QNH_inch))


            ' Every box except the focused one is refreshed with its rounded value. Each
            ' assignment raises TextChanged, which returns early because run_ is still set.
            If DEWPOINT_OLD <> -9999 AndAlso Not txtDewPoint.Focused Then txtDewPoint.Text = DEWPOINT_OLD

            If AIRTEMP_OLD <> -9999 AndAlso Not txtAirTemp.Focused Then txtAirTemp.Text = AIRTEMP_OLD

            If QFE_OLD <> -9999 AndAlso Not txtQFE.Focused Then txtQFE.Text = QFE_OLD

            If RH_OLD <> -9999 AndAlso Not txtRH.Focused Then txtRH.Text = RH_OLD

            If HEIGHT_OLD <> -9999 AndAlso Not CLng(mdlConfig.stHeight) Then mdlConfig.stHeight = HEIGHT_OLD

            If WETTEMPERATURE_OLD <> -9999 AndAlso Not txtWetTemperature.Focused Then txtWetTemperature.Text = WETTEMPERATURE_OLD

            If VAPORPRESSURE_OLD <> -9999 AndAlso Not txtSP.Focused Then txtSP.Text = VAPORPRESSURE_OLD

            If READPRESSURE_OLD <> -9999 AndAlso Not txtReadPressure.Focused Then txtReadPressure.Text = READPRESSURE_OLD

            If ASSIGNETTEMP_OLD <> -9999 AndAlso Not txtAssignetTemp.Focused Then txtAssignetTemp.Text = ASSIGNETTEMP_OLD

            If QNH_OLD <> -9999 AndAlso Not txtQNH.Focused Then txtQNH.Text = QNH_OLD

            If QNH_inch_OLD <> -9999 AndAlso Not txtQNH_inch.Focused Then txtQNH_inch.Text = QNH_inch_OLD

            ' Clearing the flag here, and also in the Catch, is required; otherwise one failure
            ' would leave every later edit ignored.
            run_ = False

        Catch ex As Exception
            ' Any unexpected error discards the rest of this run but still re-enables the handler.
            run_ = False

        End Try

    End Sub

End Class
