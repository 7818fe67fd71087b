' When the rbSonati registry flag is set, the current reading of each sensor is copied from the
' form's text boxes into the database. Each reading goes through the same three DatabaseLayer
' calls: a sensor-type/logger-module update, an FRCs insert and a Samplings insert, all stamped
' with the current minute and tagged with a sensor name. After the air temperature is written,
' today's daily record is read and its stored maximum or minimum air temperature is moved when the
' new reading lies outside it. Every call has its own empty Catch, so one failed write does not
' stop the ones after it.
Option Compare Text


Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

#Region "تعریف توابع"

    ''' <summary>
    ''' Uses stWmocode and the text boxes as they stand when it runs. Date.Now is read again for
    ''' each call, so writes that straddle a minute boundary can get different timestamps.
    ''' </summary>
    Public Sub Insert_Sensor_For_Sonati()

        ' Nothing at all is written unless this registry value compares equal to True.
        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then
            '''''''''''''''''' Wind Direction  '''''''''''''''''''''''''''''
            Try
                ' The ":00" in the pattern zeroes the seconds, so 14:37:52 is stored as 14:37:00.
                ' In a .NET custom format, "/" and ":" become the current culture's date and time
                ' separators.
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Wind Direction", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWindDirection.Text)
            Catch ex As Exception
            End Try

            ' Any exception is discarded here. The Samplings insert below runs whether or not this
            ' FRCs insert succeeded.
            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWindDirection.Text, "Wind Direction")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWindDirection.Text, "Wind Direction")
            Catch ex As Exception

            End Try

            '''''''''''''''''' Wind Speed_mps  '''''''''''''''''''''''''''''
            Try
                ' The sensor name is written "wind speed" here but "Wind speed" in the two inserts
                ' below. The names are passed to the database exactly as written.
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("wind speed", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWindSpeed_mps.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWindSpeed_mps.Text, "Wind speed")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWindSpeed_mps.Text, "Wind speed")
            Catch ex As Exception

            End Try
            '''''''''''''''''' rel. Humidity  '''''''''''''''''''''''''''''

            Try
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("rel. Humidity", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtRH.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtRH.Text, "rel. Humidity")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtRH.Text, "rel. Humidity")
            Catch ex As Exception

            End Try
            '''''''''''''''''' Air Temperature  '''''''''''''''''''''''''''''

            Try
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Air Temperature", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtAirTemp.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtAirTemp.Text, "Air Temperature")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtAirTemp.Text, "Air Temperature")
            Catch ex As Exception

            End Try

            ' Dt receives today's daily row for this station. That row supplies the stored
            ' temperature extremes compared against below.
            Dim Dt As New DataTable
            Dim Series_Result_Temp_Min, Series_Result_Temp_Max As String
            Dim DT_Record As DataTable = New DataTable
            Try
                ' Unlike the sensor writes, this call passes the real seconds, not ":00".
                DatabaseLayer.usp_tblDaily_selectall(Dt, stWmocode, Format(Now, "yyyy/MM/dd HH:mm:ss"))

                ' Math.Round to two places, then an implicit conversion to String. For example,
                ' 23.456 becomes "23.46". If there are no rows, or a value cannot be rounded, the
                ' Catch sets both extremes to "" and both comparisons below are skipped.
                Series_Result_Temp_Min = Math.Round(Dt.Rows(0).Item("AirTemperatureMin"), 2)
                Series_Result_Temp_Max = Math.Round(Dt.Rows(0).Item("AirTemperatureMax"), 2)
            Catch ex As Exception
                Series_Result_Temp_Min = ""
                Series_Result_Temp_Max = ""
            End Try

            ' Under Option Compare Text this compares text, and an empty reading skips the max
            ' update.
            If Me.txtAirTemp.Text <> "" Then
                If Series_Result_Temp_Max <> "" Then

                    ' The Then branch is left empty on purpose, so the update runs only in the
                    ' Else branch. OrElse short-circuits, so CDbl is reached only when both
                    ' strings are numeric. For example, a stored max of "21.5" and a reading of
                    ' "23.1" gives 21.5 >= 23.1, which is False, so AirTemperatureMax is rewritten
                    ' with "23.1".
                    If Not (IsNumeric(Series_Result_Temp_Max) AndAlso IsNumeric(Me.txtAirTemp.Text)) OrElse CDbl(Series_Result_Temp_Max) >= CDbl(Me.txtAirTemp.Text) Then
                    Else
                        Try
                            ' Here the timestamp is passed as a Date value, not as a formatted
                            ' string, and the reading is passed as its raw text.
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Date.Now, "AirTemperatureMax", Me.txtAirTemp.Text)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
            If Me.txtAirTemp.Text <> "" Then
                If Series_Result_Temp_Min <> "" Then

                    ' This mirrors the max check. A stored min of "4.2" and a reading of "3.8"
                    ' gives 4.2 <= 3.8, which is False, so AirTemperatureMin becomes "3.8". Equal
                    ' values change nothing.
                    If Not (IsNumeric(Series_Result_Temp_Min) AndAlso IsNumeric(Me.txtAirTemp.Text)) OrElse CDbl(Series_Result_Temp_Min) <= CDbl(Me.txtAirTemp.Text) Then
                    Else
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Date.Now, "AirTemperatureMin", Me.txtAirTemp.Text)
                        Catch ex As Exception

                        End Try

                    End If
                End If
            End If

            '''''''''''''''''' Air Preesure  '''''''''''''''''''''''''''''

            Try
                ' The text of txtQFE is stored under the sensor name "Air Pressure".
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Air Pressure", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQFE.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQFE.Text, "Air Pressure")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQFE.Text, "Air Pressure")
            Catch ex As Exception

            End Try
            '''''''''''''''''' dewpoint  '''''''''''''''''''''''''''''

            Try
                ' The dewpoint text is written as typed, with no numeric check, like every other
                ' sensor value here.
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("dewpoint", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtDewPoint.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtDewPoint.Text, "dewpoint")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtDewPoint.Text, "dewpoint")
            Catch ex As Exception

            End Try
            '''''''''''''''''' QNH  '''''''''''''''''''''''''''''

            Try
                ' The QNH block and the QNH Inch block below write two separate text boxes under
                ' two distinct sensor names.
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("QNH", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQNH.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQNH.Text, "QNH")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQNH.Text, "QNH")
            Catch ex As Exception

            End Try
            '''''''''''''''''' QNH Inch  '''''''''''''''''''''''''''''

            Try
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("QNH Inch", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQNH_inch.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQNH_inch.Text, "QNH Inch")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtQNH_inch.Text, "QNH Inch")
            Catch ex As Exception

            End Try
            '''''''''''''''''' VAPOR PRESSURE  '''''''''''''''''''''''''''''

            Try
                ' The text of txtSP is stored under the sensor name "VAPOR PRESSURE" in all three
                ' calls.
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("VAPOR PRESSURE", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtSP.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtSP.Text, "VAPOR PRESSURE")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtSP.Text, "VAPOR PRESSURE")
            Catch ex As Exception

            End Try
            '''''''''''''''''' Wet Temperature  '''''''''''''''''''''''''''''

            Try
                ' Wet temperature is the last block. Because every call swallows its own errors,
                ' the method returns normally even if all of its writes failed.
                DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("wet temperature", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWetTemperature.Text)
            Catch ex As Exception
            End Try

            Try
                DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWetTemperature.Text, "wet temperature")
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.txtWetTemperature.Text, "wet temperature")
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region


End Class
