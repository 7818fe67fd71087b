' Fills the METAR entry form's observation boxes from the database, manages the correction marker
' on the composed report, and shows a hover label that repeats the text of the box under the
' mouse. FillTexts reads each quantity in turn through DatabaseLayer and wraps each reading in its
' own Try, so one failed sensor does not stop the rest. It clears a box before assigning it, so an
' empty result leaves that box blank. It shares the form-level tables tbls, tblValue, tblValueRH,
' tblValueT, tblValueP and tblVal between steps, so the pressure read must run before the QNH
' steps that reuse it. The hover handlers move and size lblToolTip, and clicking the label or
' leaving the box hides it again.
Option Compare Text
Imports System.Data.SqlClient

Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks whether a ten-minute averaged sensor exists to choose the source for wind speed and
    ''' direction, then loads humidity, temperature, pressure, dew point, QNH, visibility and gust.
    ''' Values are rounded with Math.Round, which rounds halves to even: 2.5 becomes 2 and 3.5
    ''' becomes 4.
    ''' </summary>
    Sub FillTexts()

        Dim bln As Boolean
        bln = DatabaseLayer.ISSensorExist("Avg Wind Speed 10")

        If bln Then
            WriteLog("use Avg Wind Speed 10 for wind of synop")
            Try
                ' Takes SensorValue from the first returned row. Clearing Text and Tag comes after
                ' the query, so if the query itself throws the box keeps its old value, while an
                ' empty result clears the box and then throws at Rows(0).
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tbls, stWmocode, "Avg Wind Speed 10")
                txtWindSpeed_mps.Text = ""
                txtWindSpeed_mps.Tag = ""
                txtWindSpeed_mps.Text = tbls.Rows(0)("SensorValue")
            Catch ex As Exception

            End Try
        Else
            WriteLog(("use  Wind Speed  for wind of synop"))
            Try
                ' The fallback averages "wind speed" over the last ten minutes, reads the avgval
                ' column of the first row, and rounds it to a whole number.
                DatabaseLayer.tblFRC_DateTime_TextBoxsWD_NoQulity(tblValue, stWmocode, "wind speed", Format(Date.Now.AddMinutes(-10), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                txtWindSpeed_mps.Text = ""
                txtWindSpeed_mps.Tag = ""
                txtWindSpeed_mps.Text = Math.Round(tblValue.Rows(0)("avgval"))
            Catch ex As Exception

            End Try
        End If
        bln = DatabaseLayer.ISSensorExist("Avg Wind Direction 10")

        If bln Then
            WriteLog(("use Avg Wind direction 10 for wind of synop"))
            Try
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tbls, stWmocode, "Avg Wind Direction 10")
                txtWindDirection.Text = ""
                txtWindDirection.Tag = ""
                ' Rounded to one decimal, unlike the whole-number result of the fallback below.
                txtWindDirection.Text = Math.Round(tbls.Rows(0)("SensorValue"), 1)
            Catch ex As Exception

            End Try
        Else
            WriteLog(("use  Wind direction  for wind of synop"))
            Try
                ' The fallback fetches raw "Wind Direction" samples for the last ten minutes into
                ' blData and passes them to RadMean.
                DatabaseLayer.usp_tblFRC_RadMean(tblValue, stWmocode, "Wind Direction", Format(Date.Now.AddMinutes(-10), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                Dim blData() As Single
                ReDim blData(0)
                For j As Integer = 0 To tblValue.Rows.Count - 1
                    ' Grows the array by one slot per row; with no rows it stays at the single
                    ' slot from ReDim blData(0).
                    ReDim Preserve blData(j)
                    blData(j) = CSng(tblValue.Rows(j)("Value"))
                Next
                ' At least two samples are needed. Zero rows and one row both give a Length of 1
                ' and leave the direction box untouched, while three rows give a Length of 3 and a
                ' rounded RadMean result.
                If blData.Length <= 1 Then
                Else
                    txtWindDirection.Text = ""
                    txtWindDirection.Text = Math.Round(RadMean(blData))
                End If

            Catch ex As Exception

            End Try
        End If


        Try
            ' Fills tblValueRH and tblValueT here; the dew point fallback below queries them again
            ' instead of relying on these results.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")
            txtRH.Text = ""
            txtRH.Tag = ""
            txtRH.Text = Math.Round(tblValueRH.Rows(0)("SensorValue"), 1)
        Catch ex As Exception

        End Try

        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")
            txtAirTemp.Text = ""
            txtAirTemp.Tag = ""
            txtAirTemp.Text = Math.Round(tblValueT.Rows(0)("SensorValue"), 1)
        Catch ex As Exception

        End Try


        Try
            ' tblValueP is read again by both QNH steps further down, so those steps depend on
            ' this read having run first.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueP, stWmocode, "Air Pressure")
            txtQFE.Focus()
            txtQFE.Text = Math.Round(tblValueP.Rows(0)("SensorValue"), 1)
        Catch ex As Exception

        End Try
        Try
            ' Prefers a measured Dewpoint sensor, rounded to two decimals. tblValue was used by
            ' the wind step and is overwritten here.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Dewpoint")

            txtDewPoint.Text = ""
            txtDewPoint.Text = Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 2)
            WriteLog(" MetarDewPoint :" & tblValue.Rows(0)("SensorValue"))
        Catch ex As Exception
            ' The fallback runs only for the IndexOutOfRangeException, which the rows
            ' indexer raises when the Dewpoint table is empty. Any other failure skips the
            ' fallback and leaves the field as it was.
            bln = TypeOf ex Is IndexOutOfRangeException
            If bln Then
                Try
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")
                Catch ex2 As Exception
                    WriteLog("rel. Humidity& Temp :" & ex2.Message)
                End Try
                WriteLog("rel. Humidity& Temp cont :" & tblValueRH.Rows.Count & tblValueT.Rows.Count)
                ' If either table is empty, the dew point box is cleared instead of computed.
                bln = tblValueRH.Rows.Count = 0 Or tblValueT.Rows.Count = 0
                If bln Then
                    Try
                        ''مرحله اول
                        txtDewPoint.Text = ""
                        WriteLog(" MetarDewPoint1 :" & tblValue.Rows(0)("SensorValue"))
                    Catch ex2 As Exception
                        WriteLog("MetarDewPoint2 :" & ex2.Message)
                    End Try
                Else
                    Try
                        ''مرحله دوم
                        txtDewPoint.Text = ""
                        ' Computes dew point from air temperature and from the vapour pressure
                        ' derived from temperature and relative humidity, each taken from the
                        ' first row, then rounds to two decimals.
                        txtDewPoint.Text = Math.Round(CSng(DEWPOINT(tblValueT.Rows(0)("SensorValue"),
                        VAPORPRESSURE(tblValueT.Rows(0)("SensorValue"),
                                      tblValueRH.Rows(0)("SensorValue")))), 2)
                        WriteLog(" MetarDewPoint3 :" & txtDewPoint.Text)
                    Catch ex2 As Exception
                        WriteLog("MetarDewPoint4 :" & ex2.Message)
                    End Try
                End If
            End If

        End Try
        ' Cleared before the query, so if both the QNH sensor and the calculation fail the box
        ' ends up empty instead of showing the previous value.
        txtQNH.Text = ""
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "QNH")
            txtQNH.Text = Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 2)
            WriteLog(" synopQNH:" & tblValue.Rows(0)("SensorValue"))
        Catch ex As Exception
            WriteLog("synopQNH err" & ex.Message)
            Try
                ' The fallback derives QNH from the station pressure in tblValueP and the station
                ' height stHeight.
                txtQNH.Text = (Math.Round(QNH(tblValueP.Rows(0)("SensorValue"), stHeight), 2))
            Catch : End Try
        End Try

        Try
            txtQNH_inch.Text = ""
            ' The inch value is always computed from pressure and height, even when the QNH box
            ' came from a QNH sensor, so the two boxes may rest on different sources.
            txtQNH_inch.Text = Math.Round(QNH_Inch(QNH(tblValueP.Rows(0)("SensorValue"), stHeight)), 2)
        Catch
        End Try

        Try
            ' A calm wind forces the direction to "0". The comparison is on text, so only the
            ' exact string "0" counts.
            If txtWindSpeed_mps.Text = "0" Then
                txtWindDirection.Text = "0"
            End If

        Catch
        End Try

        Try
            ' Either sensor type enables the block. "Visibility" is tried first and "Previling
            ' Visibility" only when it returns no rows, and the unit combo is set to "m" only when
            ' a value is written.
            bln = DatabaseLayer.ISSensorExist("Visibility") Or DatabaseLayer.ISSensorExist("Previling Visibility")

            If bln Then '03/6/88
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Visibility")
                If tblVal.Rows.Count = 0 Then
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Previling Visibility")
                    If tblVal.Rows.Count <> 0 Then
                        txtHVisibility.Text = tblVal.Rows(0)("SensorValue")
                        Me.CmbVisibility.SelectedItem = "m"
                    End If
                Else
                    txtHVisibility.Text = tblVal.Rows(0)("SensorValue")
                    Me.CmbVisibility.SelectedItem = "m"
                End If

            End If


        Catch ex As Exception
        End Try

        Try
            Dim NowDate As Date
            Dim FirstDate As Date

            Dim GustMean As Double
            Dim WindMean As Double
            Dim RetWindDirection As Date

            FirstDate = Now.AddMinutes(-10)

            NowDate = Now
            ' Asks for gust over the last ten minutes. A return of 1 clears the gust box, any
            ' other return shows GustMean, and WindMean and RetWindDirection are not used
            ' afterwards.
            If GenerateGusty(FirstDate.ToString("yyyy/MM/dd HH:mm:ss"), NowDate.ToString("yyyy/MM/dd HH:mm:ss"), GustMean, WindMean, RetWindDirection) = 1 Then
                txtGustWindSpeed_mps.Text = ""
            Else
                txtGustWindSpeed_mps.Text = GustMean

            End If
        Catch ex As Exception
            WriteLog("GenerateGusty err" & ex.Message)

        End Try
        ' Reached after the guarded steps whether they succeeded or not, so the time shows when
        ' the form was last refreshed, not when data was found.
        lblupdateDateTime.Text = Date.Now.ToString


    End Sub
    ''' <summary>
    ''' Adds, swaps or removes the correction marker " CCA", " CCB" or " CCC" on the second line of
    ''' txtResult on the main METAR form, reached through mdlConfig.MetarFrmptr.
    ''' </summary>
    Private Sub comboCOR_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboCOR.SelectedIndexChanged
        Dim COR As String

        If chkCOR.Checked = True Then
            If mdlConfig.MetarFrmptr.txtResult.Text <> "" Then
                ' Choose is one-based: index 1 gives " CCA", 2 gives " CCB" and 3 gives " CCC".
                ' Index 0 gives Nothing, which concatenates as an empty string, so no marker is
                ' appended.
                COR = IIf(chkCOR.Checked = True, Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "")
                Dim array() As String

                array = Split(mdlConfig.MetarFrmptr.txtResult.Text, vbCrLf)

                ' Only the first marker found, checked in the order CCA, CCB, CCC, is stripped
                ' before the new one is appended. Switching from CCA to CCB therefore leaves a
                ' single marker.
                If array(1).Contains(" CCA") Then
                    array(1) = Replace(array(1), " CCA", "")
                Else
                    If array(1).Contains(" CCB") Then
                        array(1) = Replace(array(1), " CCB", "")
                    Else
                        If array(1).Contains(" CCC") Then
                            array(1) = Replace(array(1), " CCC", "")
                        End If
                    End If
                End If
                array(1) = Mid(array(1), 1, array(1).Length) & COR
                ' Rebuilds the text from its first four lines only. The report must have at least
                ' four lines, and any lines after the fourth are dropped.
                mdlConfig.MetarFrmptr.txtResult.Text = array(0) & vbCrLf & array(1) & vbCrLf & array(2) & vbCrLf & array(3)
            End If
        Else
            ' Setting the index back to 0 raises this event again if the index changed. That
            ' nested call takes this same branch, and because the index is then already 0 it goes
            ' no deeper.
            comboCOR.SelectedIndex = 0
            ' Removes every occurrence of the first marker found anywhere in the text, not just on
            ' the second line.
            If mdlConfig.MetarFrmptr.txtResult.Text.Contains(" CCA") Then
                mdlConfig.MetarFrmptr.txtResult.Text = Replace(mdlConfig.MetarFrmptr.txtResult.Text, " CCA", "")
            Else
                If mdlConfig.MetarFrmptr.txtResult.Text.Contains(" CCB") Then
                    mdlConfig.MetarFrmptr.txtResult.Text = Replace(mdlConfig.MetarFrmptr.txtResult.Text, " CCB", "")
                Else
                    If mdlConfig.MetarFrmptr.txtResult.Text.Contains(" CCC") Then
                        mdlConfig.MetarFrmptr.txtResult.Text = Replace(mdlConfig.MetarFrmptr.txtResult.Text, " CCC", "")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the label hides it, and the double-click handler below does the same.
    ''' </summary>
    Private Sub lblToolTip_click(ByVal sender As Object, ByVal e As EventArgs) Handles lblToolTip.Click
        lblToolTip.Visible = False
    End Sub

    Private Sub lblToolTip_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lblToolTip.DoubleClick
        lblToolTip.Visible = False
    End Sub

    ''' <summary>
    ''' Shows lblToolTip holding the text of the hovered box. Text, PointToScreen, FindForm, Height
    ''' and Width are reached late-bound through sender.
    ''' </summary>
    Private Sub all_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles txtdxdxdx.MouseHover, txtdndndn.MouseHover, _
                                                                                txtGustWindSpeed_mps.MouseHover, txtWindSpeed_mps.MouseHover, txtWindDirection.MouseHover, _
                                                                                txtVisibilityChange.MouseHover, txtVVisibility.MouseHover, txtHVisibility.MouseHover, _
                                                                                txtPhenomena.MouseHover, txtPrePhenomena.MouseHover, _
                                                                                txtLowCloudHeight3.MouseHover, txtLowCloudAmount3.MouseHover, txtLowCloudHeight2.MouseHover, txtLowCloudAmount2.MouseHover, _
                                                                                txtLowCloudHeight1.MouseHover, txtLowCloudAmount1.MouseHover, txtMidCloudHeight.MouseHover, txtMidCloudAmount.MouseHover, _
                                                                                txtHighCloudHeight.MouseHover, txtHighCloudAmount.MouseHover, _
                                                                                txtRVR1maxVis.MouseHover, txtRVR1minVis.MouseHover, txtRVR1meanVis.MouseHover, txtRVR1band.MouseHover, _
                                                                                txtWSband1.MouseHover, txtSeaTemp.MouseHover, txtBandNumber.MouseHover, _
                                                                                txtRVR4band.MouseHover, txtRVR4meanVis.MouseHover, txtRVR4minVis.MouseHover, txtRVR4maxVis.MouseHover, _
                                                                                txtRVR3band.MouseHover, txtRVR3meanVis.MouseHover, txtRVR3minVis.MouseHover, txtRVR3maxVis.MouseHover, _
                                                                                txtRVR2band.MouseHover, txtRVR2meanVis.MouseHover, txtRVR2minVis.MouseHover, txtRVR2maxVis.MouseHover, _
                                                                                txtBandCoefficient.MouseHover, txtBandPolution.MouseHover, txtWSband3.MouseHover, txtWSband2.MouseHover, _
                                                                                txtRMK.MouseHover, txtSP.MouseHover, txtRH.MouseHover, txtDewPoint.MouseHover, txtQFE_COR.MouseHover, _
                                                                                txtAssignetTemp.MouseHover, txtWetTemperature.MouseHover, txtReadPressure.MouseHover, _
                                                                                txtQFE.MouseHover, txtQNH.MouseHover, txtAirTemp.MouseHover, txtQNH_inch.MouseHover

        Try
            lblToolTip.Enabled = True
            lblToolTip.Visible = True
            lblToolTip.Text = sender.Text
            Dim ptParent As Drawing.Point = sender.PointToScreen(New Drawing.Point(0, 0))
            Dim ptChild As Drawing.Point = sender.FindForm().PointToScreen(sender.ClientRectangle.Location)
            Dim ptRelative As Drawing.Point

            ' The language value is compared case-insensitively under Option Compare Text. For
            ' English the label keeps its previous position and size, and only its text and
            ' visibility change.
            If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then

            Else
                ' X is the form origin minus the box origin and Y is the box origin minus the form
                ' origin, both in screen coordinates.
                ptRelative = New Drawing.Point(ptChild.X - ptParent.X, ptParent.Y - ptChild.Y)
                ' Near an edge the label moves only 7 left and 25 up, otherwise 40 left and 30 up.
                ' For example, ptRelative (120, 20) gives 20 - 25 < 0 and a location of (113, -5),
                ' while (120, 80) gives (80, 50).
                If ptRelative.Y - 25 < 0 Or ptRelative.X - 35 < 0 Then
                    lblToolTip.Location = New Drawing.Point(ptRelative.X - 7, ptRelative.Y - 25)
                Else
                    lblToolTip.Location = New Drawing.Point(ptRelative.X - 40, ptRelative.Y - 30)
                End If
                ' Made 10 pixels taller and 25 pixels wider than the hovered box.
                lblToolTip.Height = sender.Height + 10
                lblToolTip.Width = sender.Width + 25
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub all_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles txtdxdxdx.MouseLeave, txtdndndn.MouseLeave, _
                                                                            txtGustWindSpeed_mps.MouseLeave, txtWindSpeed_mps.MouseLeave, txtWindDirection.MouseLeave, _
                                                                            txtVisibilityChange.MouseLeave, txtVVisibility.MouseLeave, txtHVisibility.MouseLeave, _
                                                                            txtPhenomena.MouseLeave, txtPrePhenomena.MouseLeave, _
                                                                            txtLowCloudHeight3.MouseLeave, txtLowCloudAmount3.MouseLeave, txtLowCloudHeight2.MouseLeave, txtLowCloudAmount2.MouseLeave, _
                                                                            txtLowCloudHeight1.MouseLeave, txtLowCloudAmount1.MouseLeave, txtMidCloudHeight.MouseLeave, txtMidCloudAmount.MouseLeave, _
                                                                            txtHighCloudHeight.MouseLeave, txtHighCloudAmount.MouseLeave, _
                                                                            txtRVR1maxVis.MouseLeave, txtRVR1minVis.MouseLeave, txtRVR1meanVis.MouseLeave, txtRVR1band.MouseLeave, _
                                                                            txtWSband1.MouseLeave, txtSeaTemp.MouseLeave, txtBandNumber.MouseLeave, _
                                                                            txtRVR4band.MouseLeave, txtRVR4meanVis.MouseLeave, txtRVR4minVis.MouseLeave, txtRVR4maxVis.MouseLeave, _
                                                                            txtRVR3band.MouseLeave, txtRVR3meanVis.MouseLeave, txtRVR3minVis.MouseLeave, txtRVR3maxVis.MouseLeave, _
                                                                            txtRVR2band.MouseLeave, txtRVR2meanVis.MouseLeave, txtRVR2minVis.MouseLeave, txtRVR2maxVis.MouseLeave, _
                                                                            txtBandCoefficient.MouseLeave, txtBandPolution.MouseLeave, txtWSband3.MouseLeave, txtWSband2.MouseLeave, _
                                                                            txtRMK.MouseLeave, txtSP.MouseLeave, txtRH.MouseLeave, txtDewPoint.MouseLeave, txtQFE_COR.MouseLeave, _
                                                                            txtAssignetTemp.MouseLeave, txtWetTemperature.MouseLeave, txtReadPressure.MouseLeave, _
                                                                            txtQFE.MouseLeave, txtQNH.MouseLeave, txtAirTemp.MouseLeave, txtQNH_inch.MouseLeave


        ' Leaving any of the boxes that show the label hides it.
        lblToolTip.Visible = False
    End Sub

End Class
