' Saves the buoy readings currently shown on the form to the database through DatabaseLayer. When
' the registry flag allows it, each non-empty weather field goes to three calls in a fixed order:
' a sensor-type/logger-module update, an FRC insert and a sampling insert. Sea-surface and wave
' values, plus one pair of values per row of each list view, then go to the sampling insert only,
' whatever the flag says. Every call sits in its own Try with an empty Catch, so one failing write
' never stops the ones after it, and nothing reports the failure.
Option Compare Text

Imports Microsoft.Win32

Partial Public Class frmBuoy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads form controls at call time, so the text boxes and list views must already hold the
    ''' values to store; it returns nothing and gives no sign of which writes succeeded.
    ''' </summary>
    Public Sub insert_Bouy_Parameters_To_Samplings()

        ' This flag gates only the seven weather fields below; the sea, wave and list-view writes
        ' after the outer End If run even when it is off.
        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then

            ' An empty box skips all three of its calls, so a missing reading leaves no row
            ' anywhere, not even an empty one.
            If txtWindDirection.Text <> "" Then

                Try '1
                    ' The format zeroes the seconds, so a reading taken at 14:37:52 is stamped
                    ' 14:37:00; the '/' and ':' in the pattern are the culture's date and time
                    ' separators, and Date.Now is read afresh for every call, so writes that
                    ' straddle a minute boundary get different stamps.
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Wind Direction", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindDirection.Text)
                Catch ex As Exception

                End Try

                Try '2
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindDirection.Text, "Wind Direction")
                Catch ex As Exception

                End Try

                Try '3
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindDirection.Text, "Wind Direction")
                Catch ex As Exception

                End Try
            End If


            If txtWindSpeed.Text <> "" Then


                Try '4
                    ' The label here is lower case while the two inserts below use "Wind speed";
                    ' both strings are passed as written, and Option Compare Text only affects
                    ' comparisons made in VB code in this file.
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("wind speed", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindSpeed.Text)
                Catch ex As Exception

                End Try

                Try '5
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindSpeed.Text, "Wind speed")
                Catch ex As Exception

                End Try

                Try   '6
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindSpeed.Text, "Wind speed")
                Catch ex As Exception

                End Try
            End If

            If txtRH.Text <> "" Then

                Try    '7
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("rel. Humidity", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtRH.Text)
                Catch ex As Exception

                End Try

                Try    '8
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtRH.Text, "rel. Humidity")
                Catch ex As Exception

                End Try

                Try   '9
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtRH.Text, "rel. Humidity")
                Catch ex As Exception

                End Try
            End If

            If txtAirTemperature.Text <> "" Then

                Try '10
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Air Temperature", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirTemperature.Text)
                Catch ex As Exception

                End Try

                Try    '11
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirTemperature.Text, "Air Temperature")
                Catch ex As Exception

                End Try

                Try  '12
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirTemperature.Text, "Air Temperature")
                Catch ex As Exception

                End Try
            End If


            If txtAirPressure.Text <> "" Then

                Try '13
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Air Pressure", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirPressure.Text)
                Catch ex As Exception

                End Try

                Try  '14
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirPressure.Text, "Air Pressure")
                Catch ex As Exception

                End Try

                Try '15
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirPressure.Text, "Air Pressure")
                Catch ex As Exception

                End Try
            End If


            If txtDewPoint.Text <> "" Then

                Try  '16
                    ' Dew point uses the same lower-case label for all three calls.
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("dewpoint", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDewPoint.Text)
                Catch ex As Exception

                End Try

                Try '17
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDewPoint.Text, "dewpoint")
                Catch ex As Exception

                End Try

                Try  '18
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDewPoint.Text, "dewpoint")
                Catch ex As Exception

                End Try
            End If


            If txtQFF.Text <> "" Then


                Try '19
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("QFF", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtQFF.Text)
                Catch ex As Exception

                End Try

                Try    '20
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtQFF.Text, "QFF")
                Catch ex As Exception

                End Try

                Try   '21
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtQFF.Text, "QFF")
                Catch ex As Exception

                End Try

            End If
        End If

        ' Unlike the fields above, there is no empty check, so a blank box is still sent to the
        ' sampling insert as an empty string.
        Try '22
            DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSeaTemp.Text, "Sea Surface Temperature")
        Catch ex As Exception

        End Try

        Try '23
            ' txtWaveHeight is stored as "Wave Height 1" and txtWaveHeight5 as "Wave Height 2";
            ' the two wave periods below pair up with their labels the same way.
            DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWaveHeight.Text, "Wave Height 1")
        Catch ex As Exception

        End Try


        Try '24
            DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWaveHeight5.Text, "Wave Height 2")
        Catch ex As Exception

        End Try


        Try '25
            DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWavePeriod.Text, "wave period 1")
        Catch ex As Exception

        End Try

        Try '26
            DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWavePeriodSec.Text, "wave period 2")
        Catch ex As Exception

        End Try

        Dim i As Integer

        ' Each row gives two samplings, taken from columns 1 and 2; a row with fewer subitems
        ' throws while the argument is being built, which the Try swallows, so that value is
        ' skipped and the loop goes on.
        For i = 0 To ListView1.Items.Count - 1
            ' Addition binds tighter than &, so i + 1 is worked out first and appended: row index
            ' 2 gives "Sea Temperature 3".
            Dim SensorParam As String = "Sea Temperature" & " " & i + 1
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.ListView1.Items(i).SubItems(1).Text, SensorParam)
            Catch ex As Exception

            End Try

            SensorParam = "Salinity" & " " & i + 1
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.ListView1.Items(i).SubItems(2).Text, SensorParam)
            Catch ex As Exception

            End Try

        Next i

        ' Same pattern for the current list: row 0 gives "Current Speed  1", with two spaces
        ' before the number, and "Current Direction 1", with one space.
        For i = 0 To ListView2.Items.Count - 1
            Dim SensorParam As String = "Current Speed" & "  " & i + 1
            Try
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.ListView2.Items(i).SubItems(1).Text, SensorParam)
            Catch ex As Exception

            End Try

            SensorParam = "Current Direction" & " " & i + 1
            Try
                ' An empty list view simply runs neither loop, so no current or sea-temperature
                ' rows are written.
                DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(mdlConfig.stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), Me.ListView2.Items(i).SubItems(2).Text, SensorParam)
            Catch ex As Exception

            End Try
        Next
    End Sub

End Class
