' Builds a buoy BUFR report and stores it in the reports table, fills the buoy form from the
' latest sensor readings, and derives dew point, QFF, wind calm and pressure tendency. filltext
' loads the shared tables tblValue, tblValueP, tblValueT and tblValueRH one reading at a time, and
' its QFF step reads the pressure, temperature and humidity tables filled earlier in the same
' call, so the order of its blocks matters. btnRefresh_Click sets the UTC slot and then runs
' filltext. BOUY_BUFR takes its correction suffix from comboCOR, which chkCOR_CheckedChanged
' drives.
Option Compare Text
Imports System.Data
Partial Public Class frmBuoy
    Inherits System.Windows.Forms.Form

    Public Sub BOUY_BUFR()
        Dim bin_Buoy__bufr As New MDL_BUFR_CODES.CLS_BUOY_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)

        _assign_bufr_parameters(bin_Buoy__bufr)

        Dim txtLocationFich As New SaveFileDialog
        Try
            txtLocationFich.DefaultExt = "BUFR" & "_" & Format(Now(), "yyyyMMddHHmm")
            txtLocationFich.FileName = GetRegKey("Software\Lordabex\AWS\Config", "BinaryFile")
        Catch ex As Exception
        End Try
        Dim strIsCorrected As String
        ' An empty registry username becomes a single space, so the report's author is never an
        ' empty string.
        Dim Author As String = If(GetRegKey("Software\Lordabex\AWS\Config", "Username") = "", " ", CStr(GetRegKey("Software\Lordabex\AWS\Config", "Username")))

        Try
            Try
                ' Index 1, 2 and 3 give "02", "03" and "04". Any other index, including 0 or no
                ' selection (-1), gives "01".
                If comboCOR.SelectedIndex = 1 Then
                    strIsCorrected = "02"
                ElseIf comboCOR.SelectedIndex = 2 Then
                    strIsCorrected = "03"
                ElseIf comboCOR.SelectedIndex = 3 Then
                    strIsCorrected = "04"
                Else
                    strIsCorrected = "01"
                End If

            Catch ex As Exception
                WriteLog("comboCOR.SelectedIndex err " & ex.Message)
                strIsCorrected = "01"

            End Try

            Dim stationId As Int32
            Dim strNewQtime As String
            Dim IntId As Integer
            Try
                DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                ' Only the first matching station row is used. If no row matches, the exception is
                ' logged by the outer handler and nothing is stored.
                stationId = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString
                ' The correction suffix follows the hour, so a second correction in the same hour
                ' gets a key ending in the hour digits followed by 03.
                strNewQtime = Format(Now(), "yyyyMMddHH" & strIsCorrected)
                ' The insert key uses the current hour. A return of 3 switches to an update under
                ' the same key, strNewQtime.
                IntId = DatabaseLayer.tblReports_Insert_Bufr(stWmocode, strNewQtime, "BOUY_BUFR", stationId, _
                         _bufrBouy.ToFullReport(stIKoCode, 0), Date.Now, True, False, Author, False, "NO Error")

                ' A return of 2 only writes a short log line. Any code other than 2 or 3 logs
                ' message _0046.
                If IntId = 2 Then
                    WriteLog("bouy bufr: ")
                ElseIf IntId = 3 Then

                    DatabaseLayer.tblReports_Update_BUFR(stWmocode, strNewQtime, "BOUY_BUFR", stationId, _
                                                         _bufrBouy.ToFullReport(stIKoCode, 0), Date.Now, True, False, Author, _
                                                         False, "NO Error")
                    WriteLog(GetMsgByCode_Lang("_0040", GetRegKey("Software\Lordabex\AWS\Config", "language")))

                Else
                    WriteLog(GetMsgByCode_Lang("_0046", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                End If

            Catch ex As Exception
                WriteLog(" buffer Bouy: " & ex.Message)
            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each reading has its own Try, so a sensor with no row leaves its text box unchanged and the
    ''' later readings still load.
    ''' </summary>
    Public Sub filltext()


        'Wind Speed
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Wind Speed")
            ' Math.Round with no mode rounds half to even, so 2.5 shows as "2" and 3.5 as "4". A
            ' speed of 0.5 becomes "0" and then counts as calm below.
            txtWindSpeed.Text = Math.Round(tblValue.Rows(0)("SensorValue"))
        Catch ex As Exception
        End Try

        'Wind Direction
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Wind Direction")
            txtWindDirection.Text = Math.Round(tblValue.Rows(0)("SensorValue"))
        Catch ex As Exception

        End Try

        'RH
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")
            txtRH.Text = tblValueRH.Rows(0).Item("SensorValue")
        Catch ex As Exception
        End Try

        'Air Temp
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")
            txtAirTemperature.Text = tblValueT.Rows(0).Item("SensorValue")
        Catch ex As Exception

        End Try

        'Air Pressure
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueP, stWmocode, "Air Pressure")
            txtAirPressure.Text = tblValueP.Rows(0).Item("SensorValue")
        Catch ex As Exception
        End Try

        'PressureAtStationLevel_ThreeHoursAgo buoy
        Try
            ' The window runs from 200 to 175 minutes before now and brackets the reading from
            ' three hours ago. The first returned row's Value is used.
            DatabaseLayer.tblFRC_Pressure_1_2_3_NoQuality(tblsamplig, stWmocode, "Air Pressure", _
                                                          CStr((DateTime.Now.AddMinutes(-200))), CStr((DateTime.Now.AddMinutes(-175))))
            txtPressure3h.Text = Math.Round(tblsamplig.Rows(0).Item("Value"), 1)
            WriteLog("PressureAtStationLevel_ThreeHoursAgo buoy= " & Math.Round(tblsamplig.Rows(0).Item("Value"), 1))

        Catch ex As Exception
            WriteLog("txtPressure3h_buoy :" & ex.Message)
        End Try

        'DewPoint
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Dewpoint")
            txtDewPoint.Text = tblValue.Rows(0).Item("SensorValue")
        Catch ex As Exception
            ' Only a missing Dewpoint row (no row at index 0) triggers the fallback. Any other
            ' error leaves the text box as it was.
            If TypeOf ex Is IndexOutOfRangeException Then
                Try
                    Try
                        DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")
                        DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")
                    Catch Ex1 As Exception
                        WriteLog("rel. Humidity & temp:" & Ex1.Message)
                        ' Rethrowing sends control to the outer handler, so a failed lookup is
                        ' logged twice and no dew point is computed.
                        Throw
                    End Try
                    ' The vapour pressure comes from temperature and relative humidity, and the
                    ' dew point comes from temperature and that pressure, rounded to one decimal.
                    txtDewPoint.Text = Math.Round(DEWPOINT(tblValueT.Rows(0).Item("SensorValue"), VAPORPRESSURE(tblValueT.Rows(0).Item("SensorValue"), tblValueRH.Rows(0).Item("SensorValue"))), 1)


                Catch ex0 As Exception
                    WriteLog("SynopDewPoint :" & ex0.Message)
                End Try

            End If
        End Try


        'QFF'####################################################################
        Try
            ' These are plain text comparisons, so a speed shown as "0.0" is not treated as calm.
            ' A nonzero speed with direction "0" is shown as 360 instead.
            If txtWindSpeed.Text = "0" Then
                txtWindDirection.Text = "0"
            ElseIf txtWindDirection.Text = "0" And txtWindSpeed.Text <> "0" And txtWindSpeed.Text <> "" Then
                txtWindDirection.Text = "360"

            End If
        Catch ex As Exception
        End Try


        Try

            tblminmax = New DataTable
            tblminmax = Choose_MinMax("Air Pressure")
            ' The pressure, temperature and humidity come from tables loaded earlier in this call,
            ' and latitude comes from stLattittude. If any of them is missing, txtQFF keeps its
            ' previous text.
            Dim strQFF_1 As Double = Math.Round(QFF(CDbl(tblValueP.Rows(0).Item("SensorValue")), stHeight, tblValueT.Rows(0).Item("SensorValue"), ModuleWS.GetTempOf_12Hour_Ago_buoy, tblValueRH.Rows(0).Item("SensorValue"), stLattittude), 2)
            txtQFF.Text = strQFF_1

            ' GetTempOf_12Hour_Ago_buoy is called a second time here, only to log its value.
            WriteLog("CDec(GetTempOf_12Hour_Ago_buoy()= " & CDec(ModuleWS.GetTempOf_12Hour_Ago_buoy()))
        Catch ex As Exception
            WriteLog("qfff1: " & ex.Message)
        End Try


        lblupdateDateTime.Text = Date.Now.ToString

        Try
            'Sea Temp
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Sea Surface Temperature")
            ' A reading fills the box only if its last-update time is no more than ten minutes
            ' old. Otherwise the box keeps its old text.
            If (tblValue.Rows(0).Item("LastValueUpdatedDateTime") >= Now.AddMinutes(-10).ToString("yyyy/MM/dd H:mm:ss")) Then
                txtSeaTemp.Text = tblValue.Rows(0).Item("SensorValue")
            End If
        Catch ex As Exception

        End Try


        Try
            'WavePeriod
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "wave period 1")
            If (tblValue.Rows(0).Item("LastValueUpdatedDateTime") >= Now.AddMinutes(-10).ToString("yyyy/MM/dd H:mm:ss")) Then
                txtWavePeriod.Text = tblValue.Rows(0).Item("SensorValue")
                txtWavePeriodSec.Text = tblValue.Rows(0).Item("SensorValue")
            End If

        Catch ex As Exception

        End Try

        Try

            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Wave Height 1")

            If (tblValue.Rows(0).Item("LastValueUpdatedDateTime") >= Now.AddMinutes(-10).ToString("yyyy/MM/dd H:mm:ss")) Then
                If tblValue.Rows.Count = 0 Then
                    Exit Try
                End If
                ' With protocol 73 the value is used as stored. Otherwise it is scaled by 0.01, so
                ' 150 shows as 1.5.
                If (GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID") = "73") Then
                    txtWaveHeight.Text = tblValue.Rows(0).Item("SensorValue")
                    txtWaveHeight5.Text = tblValue.Rows(0).Item("SensorValue")
                Else
                    txtWaveHeight.Text = tblValue.Rows(0).Item("SensorValue") * 0.01
                    txtWaveHeight5.Text = tblValue.Rows(0).Item("SensorValue") * 0.01
                End If
            End If

        Catch ex As Exception

        End Try


        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "GPS Longitude") 'Long

            ' ".00" is added to the GPS position kept in the registry, which holds D.MM.SS; the
            ' global value that QFF reads on the next refresh keeps the plain number.
            SetRegKey("Software\Lordabex\AWS\Config", "Long", tblValue.Rows(0).Item("SensorValue") & ".00")
            ' Longitude writes the registry before setting the global, and latitude does the
            ' reverse. If the write fails, stLongtude is not updated, while stLattittude is
            ' already set.
            stLongtude = tblValue.Rows(0).Item("SensorValue")
        Catch ex As Exception

        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "GPS latitude") 'Lat
            stLattittude = tblValue.Rows(0).Item("SensorValue")
            SetRegKey("Software\Lordabex\AWS\Config", "Lat", tblValue.Rows(0).Item("SensorValue") & ".00")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        lblstatus.Text = "..."
        Me.DateTimePicker2.ResetText()
        ' The index is first reset to 0 and then moved to the computed slot. The Mod 8 keeps the
        ' result in the range 0 to 7.
        Me.cmbUTC.SelectedIndex = 0
        ' The UTC slot follows the current hour divided by three. For example, hour 14 gives 4.67
        ' before MyMath.round is applied; hour 23 rounds to 8, which wraps to 00.
        Me.cmbUTC.SelectedIndex = MDL_Main.MyMath.round((Now.Hour / 3), 0, 2) Mod 8
        Me.lblTime.Text = Now.Date
        ' filltext already applies the calm-wind rule, and the check after it sets direction to
        ' "0" again when the speed is "0".
        filltext()
        Try
            If txtWindSpeed.Text = "0" Then txtWindDirection.Text = "0"
        Catch ex As Exception
        End Try

        lblupdateDateTime.Text = Date.Now.ToString

    End Sub

    Private Sub cmbUTC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUTC.SelectedIndexChanged
        Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtAirPressure_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAirPressure.TextChanged, _
        txtPressure3h.TextChanged
        ' The handler is shared by both boxes. It waits until neither box is empty or only
        ' slashes, so a tendency is computed only when both pressures are present.
        If (txtAirPressure.Text.Replace("/", "").Trim = "" OrElse txtPressure3h.Text.Replace("/", "").Trim = "") Then
            Exit Sub
        End If
        ' Val reads the leading number of each box. For example, 1012.3 against 1010.0 gives a
        ' change of "2.3" with character "2".
        txtAirPressChange.Text = Format(Math.Round(Math.Abs(Val(txtAirPressure.Text) - Val(txtPressure3h.Text)), 1), "0.0")
        ' The character compares unrounded values, so 1012.31 against 1012.3 gives a change of
        ' "0.0" but a character of "2" rather than "4".
        If Val(txtAirPressure.Text) = Val(txtPressure3h.Text) Then
            txtAirPressChangeChar.Text = "4"

        ElseIf Val(txtAirPressure.Text) > Val(txtPressure3h.Text) Then
            txtAirPressChangeChar.Text = "2"

        ElseIf Val(txtAirPressure.Text) < Val(txtPressure3h.Text) Then
            txtAirPressChangeChar.Text = "7"
        End If
    End Sub

    Private Sub chkCOR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCOR.CheckedChanged
        If chkCOR.Checked = True Then
            ' Checking selects index 1, which BOUY_BUFR turns into suffix "02". Unchecking returns
            ' to index 0, giving "01", and locks the combo.
            Me.comboCOR.SelectedIndex = 1
        Else
            Me.comboCOR.SelectedIndex = 0
        End If
        Me.comboCOR.Enabled = chkCOR.Checked

    End Sub

End Class
