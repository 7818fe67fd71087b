' Builds one column of controls for each runway of the station chosen by stWmocode when the form
' loads. Each column shows the runway's latest parameter values and its wind extremes over the
' last two minutes. The load handler first fetches the runway list. For each runway it then
' fetches the parameter rows, fills the text boxes and the RVR1 and RVR2 controls from them, and
' runs four max/min sampling queries keyed by parameter name and time window. Option Compare Text
' makes every string comparison with = in the file case-insensitive, so parameter names in the
' data match whatever their letter case.
Option Compare Text

Public Class frmImportantAirportParam

    ''' <summary>
    ''' Receives the runway list for stWmocode; each row supplies the RunwayID, BandNo, ParallelID
    ''' and Direction that the load loop reads.
    ''' </summary>
    Dim tblRunways As DataTable
    ''' <summary>
    ''' Refetched for every runway, holding that runway's rows, each with a RunwayParamName and a
    ''' Value.
    ''' </summary>
    Dim tblRunwaysParam As DataTable
    Dim tblRunwayssampling As DataTable
    Public NameArray() As String
    ''' <summary>
    ''' Every value on the form is read once, here at load time. Nothing in this file refreshes it
    ''' afterwards.
    ''' </summary>
    Private Sub frmImportantAirportParam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' In a custom format the slash is the culture's date separator, so the date shown may
            ' use a separator other than a slash.
            lblDate.Text = Format(Now, "yyyy/MM/dd").ToString
            lblTime.Text = Format(Now, "HH:mm:ss").ToString
            ' If stIKoCode is Nothing, ToString throws and the empty Catch hides it; by then the
            ' date and time labels are already set.
            lblICAOCode.Text = stIKoCode.ToString

        Catch ex As Exception
        End Try
        ' These are declared outside the runway loop and reset to 0 for each runway, so a runway
        ' with no row for a parameter shows 0.
        Dim direction As Double
        Dim Speedt As Double
        Dim AirTemp As Double
        Dim AirPressure As Double
        Dim Dewpoint As Double
        Dim PrevilingVisibility As Double
        Dim RVR As Double
        Dim MinimumVisibility As Double
        Dim QNH As Double
        Dim CloudBase As Double
        Dim p As GroupBox
        Dim I As Integer

        ' An exception while building a runway is reported, and the loop goes on to the next
        ' runway. Runways already added stay on screen.
        Try
            ' If this fetch fails, the outer Catch shows the message and no runway column is
            ' built.
            DatabaseLayer.usp_tblRunways_Select(tblRunways, stWmocode)
            For I = 0 To tblRunways.Rows.Count - 1
                If tblRunways.Rows.Count = 0 Then
                    Continue For
                End If
                Try
                direction = 0 : Speedt = 0 : AirTemp = 0 : AirPressure = 0 : Dewpoint = 0
                PrevilingVisibility = 0 : RVR = 0 : MinimumVisibility = 0 : QNH = 0 : CloudBase = 0
                ' Replaces the previous runway's rows, so the parameter loop below only sees this
                ' runway.
                DatabaseLayer.usp_tblRunwayParameters_Select(tblRunwaysParam, tblRunways.Rows(I).Item("RunwayID"))

                Dim Flowlayout1 As New FlowLayoutPanel
                Dim Flowlayout2 As New FlowLayoutPanel
                Dim Flowlayout3 As New FlowLayoutPanel
                Dim Flowlayout4 As New FlowLayoutPanel
                p = New GroupBox

                Dim Pref1 As New Panel
                Dim Pref2 As New Panel
                Dim Pdep As New Panel
                Dim txtT As New TextBox
                Dim txtTd As New TextBox
                Dim txtQFE As New TextBox
                Dim txtRVR As New TextBox
                Dim txtPrevling As New TextBox
                Dim txtQNH As New TextBox
                Dim txtMinVisibility As New TextBox
                Dim txtCloudBase As New TextBox
                Dim txtDirMin As New TextBox
                Dim txtDirMax As New TextBox
                Dim txtSpeedKtMin As New TextBox
                Dim txtSpeedKtMax As New TextBox
                Dim txtSpeedMin As New TextBox
                Dim txtSpeedNow As New TextBox
                Dim txtSpeedMax As New TextBox
                Dim lbl2min As New Label
                Dim lblKt As New Label
                Dim lblMh1 As New Label
                Dim lblMh2 As New Label

                txtDirMin.Width = 40
                txtDirMax.Width = 40
                txtSpeedKtMin.Width = 40
                txtSpeedKtMax.Width = 40
                txtSpeedMin.Width = 30
                txtSpeedNow.Width = 30
                txtSpeedMax.Width = 30
                lbl2min.Width = 90
                lblKt.Width = 90
                lblMh1.Width = 40
                lblMh2.Width = 40
                lblMh2.TextAlign = ContentAlignment.MiddleCenter
                lblMh1.TextAlign = ContentAlignment.MiddleCenter
                lblKt.TextAlign = ContentAlignment.MiddleCenter
                lbl2min.TextAlign = ContentAlignment.MiddleCenter

                Dim pT As New Label
                Dim pTd As New Label
                Dim pQFE As New Label
                Dim pRVR As New Label
                Dim pPrevling As New Label
                Dim pMinimumVisibility As New Label
                Dim pQNH As New Label
                Dim pCloudBase As New Label


                ' The column is put on screen before its children are built. A runway whose
                ' building throws part way therefore leaves a partly filled column behind.
                FlowLayoutPanel1.Controls.Add(Flowlayout1)
                Flowlayout1.Controls.Add(Pref1)

                Pref1.Height = 30
                Pref2.Height = 30
                Pdep.Height = 30
                Flowlayout2.Height = 30
                Flowlayout3.Height = 30
                Flowlayout3.Height = 30

                Pdep.BorderStyle = BorderStyle.Fixed3D
                Pref2.BorderStyle = BorderStyle.Fixed3D
                Pref1.BorderStyle = BorderStyle.Fixed3D

                Pdep.BackColor = Drawing.Color.Lavender
                Pref2.BackColor = Drawing.Color.Lavender
                Pref1.BackColor = Drawing.Color.Lavender

                ' Each box is a quarter of the outer panel's width, giving about four columns
                ' across. The Double result is converted to Integer by rounding half to even: a
                ' client width of 810 gives 202.5 - 10 = 192.5, which becomes 192.
                Pref1.Width = (FlowLayoutPanel1.ClientSize.Width / 4) - 10
                Pref2.Width = (FlowLayoutPanel1.ClientSize.Width / 4) - 10
                Pdep.Width = (FlowLayoutPanel1.ClientSize.Width / 4) - 10

                Pref1.Controls.Add(Flowlayout2)
                Pref2.Controls.Add(Flowlayout3)
                Pdep.Controls.Add(Flowlayout4)
                Flowlayout2.Controls.Add(txtDirMin)
                Flowlayout2.Controls.Add(lbl2min)
                Flowlayout2.Controls.Add(txtDirMax)
                Flowlayout3.Controls.Add(txtSpeedKtMin)
                Flowlayout3.Controls.Add(lblKt)
                Flowlayout3.Controls.Add(txtSpeedKtMax)
                Flowlayout4.Controls.Add(txtSpeedMin)
                Flowlayout4.Controls.Add(lblMh1)
                Flowlayout4.Controls.Add(txtSpeedNow)
                Flowlayout4.Controls.Add(lblMh2)
                Flowlayout4.Controls.Add(txtSpeedMax)

                lbl2min.Text = "2min"
                lblKt.Text = "Kt"
                lblMh1.Text = "m/h"
                lblMh2.Text = "m/h"

                Flowlayout1.Controls.Add(p)
                ' The column is set 110 pixels taller than the outer panel's client area, so its
                ' contents are laid out past the visible height.
                Flowlayout1.Height = FlowLayoutPanel1.ClientSize.Height + 110
                Flowlayout1.Width = (FlowLayoutPanel1.ClientSize.Width / 4) - 4
                p.Height = 210
                p.Width = (FlowLayoutPanel1.ClientSize.Width / 4)
                Flowlayout1.BorderStyle = BorderStyle.FixedSingle
                ' The caption and both control names join BandNo and ParallelID as text; for
                ' example 09 and R give 09R.
                p.Text = tblRunways.Rows(I).Item("BandNo") & tblRunways.Rows(I).Item("ParallelID")

                ' Each row is matched against the names in turn. A name that matches none is
                ' ignored, and a later row with the same name overwrites an earlier one.
                For j As Integer = 0 To tblRunwaysParam.Rows.Count - 1
                    If tblRunwaysParam.Rows(j).Item("RunwayParamName") = "Wind Speed" Then
                        Speedt = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)
                        ' txtSpeedNow is only written here, so it stays blank when there is no
                        ' Wind Speed row.
                        txtSpeedNow.Text = CType(Speedt, String)
                        '----------------------------------------------
                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "Wind Direction" Then

                        direction = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)

                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "Air Temperature" Then
                        AirTemp = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)
                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "Air Pressure" Then
                        AirPressure = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)

                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "Dewpoint" Then
                        Dewpoint = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)
                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "Previling Visibility" Then
                        PrevilingVisibility = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)
                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "RVR" Then
                        RVR = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)
                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "Visibility" Then
                        MinimumVisibility = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)
                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "QNH" Then
                        QNH = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)
                    ElseIf tblRunwaysParam.Rows(j).Item("RunwayParamName") = "Cloud Base" Then
                        CloudBase = CType(tblRunwaysParam.Rows(j).Item("Value"), Double)

                    End If

                    ' The eight boxes are rewritten after every row, so they end up showing the
                    ' values gathered from all rows. With no parameter rows at all the loop never
                    ' runs, and they stay blank rather than showing 0.
                    txtT.Text = CType(AirTemp, String)
                    txtTd.Text = CType(Dewpoint, String)
                    txtQFE.Text = CType(AirPressure, String)
                    txtRVR.Text = CType(RVR, String)
                    txtPrevling.Text = CType(PrevilingVisibility, String)
                    txtMinVisibility.Text = CType(MinimumVisibility, String)
                    txtQNH.Text = CType(QNH, String)
                    txtCloudBase.Text = CType(CloudBase, String)

                Next

                '---------------------------------------------Show Run13 & RVR
                p.Controls.Add(New RVR1 With {.Name = tblRunways.Rows(I).Item("BandNo") & tblRunways.Rows(I).Item("ParallelID"), _
                                              .P_Direction = direction, _
                                              .P_Speed = Speedt * 2, _
                                              .Dock = DockStyle.Fill})
                ' The add order fixes the column's top-to-bottom layout: direction box, group box
                ' with RVR1, knot box, m/h box, RVR2, then the label and value pairs.
                Flowlayout1.Controls.Add(Pref2)
                Flowlayout1.Controls.Add(Pdep)

                ' CType to Single throws if Direction cannot be converted, for example on DBNull.
                ' The per-runway Catch then reports it, and the column stops here.
                Flowlayout1.Controls.Add(New RVR2 With {.Name = tblRunways.Rows(I).Item("BandNo") & tblRunways.Rows(I).Item("ParallelID"), _
                                                        .P_Title = tblRunways.Rows(I).Item("BandNo") & tblRunways.Rows(I).Item("ParallelID"), _
                                                        .P_RunwayDirection = CType(tblRunways.Rows(I).Item("Direction"), Single)})
                ' Each label is added just before its value box, so every pair flows side by side.
                Flowlayout1.Controls.Add(pT)
                Flowlayout1.Controls.Add(txtT)
                Flowlayout1.Controls.Add(pTd)
                Flowlayout1.Controls.Add(txtTd)
                Flowlayout1.Controls.Add(pQFE)
                Flowlayout1.Controls.Add(txtQFE)
                Flowlayout1.Controls.Add(pRVR)
                Flowlayout1.Controls.Add(txtRVR)
                Flowlayout1.Controls.Add(pPrevling)
                Flowlayout1.Controls.Add(txtPrevling)
                Flowlayout1.Controls.Add(pMinimumVisibility)
                Flowlayout1.Controls.Add(txtMinVisibility)
                Flowlayout1.Controls.Add(pQNH)
                Flowlayout1.Controls.Add(txtQNH)
                Flowlayout1.Controls.Add(pCloudBase)
                Flowlayout1.Controls.Add(txtCloudBase)

                pT.Text = "T:"
                pTd.Text = "Td:"
                pQFE.Text = "QFE:"
                pRVR.Text = "RVR:"
                pPrevling.Text = "Previling:"
                pMinimumVisibility.Text = "MinVisibility:"
                pQNH.Text = "QNH:"
                pCloudBase.Text = "CloudBase:"
                pT.Width = 16
                txtT.Width = 30
                pTd.Width = 25
                txtTd.Width = 30
                pQFE.Width = 33
                txtQFE.Width = 30
                pRVR.Width = 33
                txtRVR.Width = 30
                pPrevling.Width = 55
                txtPrevling.Width = 30
                pMinimumVisibility.Width = 60
                txtMinVisibility.Width = 30
                pQNH.Width = 40
                txtQNH.Width = 30
                pCloudBase.Width = 60
                txtCloudBase.Width = 30

                '---------------------------------------- Max Min of RunwaySampling        

                '----------------------max Hava ---------------------
                'Wind Speed
                Dim tblSampling As New DataTable
                ' Each result has one row per runway that has the parameter, so this runway's row
                ' is found by its ID.
                Dim R() As DataRow
                ' Any failure in either max query is swallowed, and the remaining max boxes stay
                ' blank. The min block below still runs on its own.
                Try
                    ' The window runs from two minutes before now to now, sent as text with two
                    ' spaces between date and time. Now is read separately for each bound and for
                    ' each call.
                    DatabaseLayer.usp_tblRunwayParameters_WindSpeedMax(tblSampling, stWmocode, "Wind Speed", Format(Now.AddMinutes(-2), "yyyy/MM/dd  HH:mm:ss"), Format(Now, "yyyy/MM/dd  HH:mm:ss"))
                    ' The filter is built by joining the RunwayID value into the expression, so
                    ' the match is a plain comparison on that column.
                    R = tblSampling.Select("RunwayID = " & tblRunways.Rows(I).Item("RunwayID"))
                    ' A runway with no sample in the window shows "-" in both speed boxes.
                    If R.Length = 0 Then
                        txtSpeedKtMax.Text = "-"
                        txtSpeedMax.Text = "-"
                    Else
                        ' If the row found carries another parameter name, both boxes are left
                        ' blank rather than set to "-".
                        If R(0).Item("RunwayParamName") = "Wind Speed" Then
                            ' The knot box shows twice the rounded value, matching the doubled
                            ' speed passed to RVR1. Math.Round rounds halves to even, so a maxval
                            ' of 7.6 gives 8 and 16, and 2.5 gives 2 and 4.
                            txtSpeedKtMax.Text = CType(Math.Round(R(0).Item("maxval")) * 2, String)
                            txtSpeedMax.Text = CType(Math.Round(R(0).Item("maxval")), String)
                        End If
                    End If

                    'Wind Direction
                    DatabaseLayer.usp_tblRunwayParameters_WindSpeedMax(tblSampling, stWmocode, "Wind Direction", Format(Now.AddMinutes(-2), "yyyy/MM/dd  HH:mm:ss"), Format(Now, "yyyy/MM/dd  HH:mm:ss"))
                    ' Reuses tblSampling and R from the speed query; only the first row matching
                    ' this runway is read.
                    R = tblSampling.Select("RunwayID = " & tblRunways.Rows(I).Item("RunwayID"))
                    If R.Length = 0 Then
                        txtDirMax.Text = "-"
                    Else
                        If R(0).Item("RunwayParamName") = "Wind Direction" Then
                            ' Rounds to the nearest ten degrees: 237 becomes 23.7, then 24, then
                            ' 240. A value of 225 becomes 22.5, which rounds to even as 22, giving
                            ' 220.
                            txtDirMax.Text = CType(Math.Round(R(0).Item("maxval") / 10) * 10, String)
                        End If
                    End If
                Catch ex As Exception
                End Try
                '---------------------------------------------------------------

                '----------------------Min Hava ----------------------------
                'Wind Speed
                Try
                    ' Mirrors the max block with minval, using the same two-minute window and the
                    ' same "-" for a runway without samples.
                    DatabaseLayer.usp_tblRunwayParameters_WindSpeedMin(tblSampling, stWmocode, "Wind Speed", Format(Now.AddMinutes(-2), "yyyy/MM/dd  HH:mm:ss"), Format(Now, "yyyy/MM/dd  HH:mm:ss"))
                    R = tblSampling.Select("RunwayID = " & tblRunways.Rows(I).Item("RunwayID"))
                    If R.Length = 0 Then
                        txtSpeedKtMin.Text = "-"
                        txtSpeedMin.Text = "-"
                    Else
                        If R(0).Item("RunwayParamName") = "Wind Speed" Then
                            ' A minval of 3.4 shows 3 in the m/h box and 6 in the knot box.
                            txtSpeedKtMin.Text = CType(Math.Round(R(0).Item("minval")) * 2, String)
                            txtSpeedMin.Text = CType(Math.Round(R(0).Item("minval")), String)
                        End If
                    End If

                    'Wind Direction
                    DatabaseLayer.usp_tblRunwayParameters_WindSpeedMin(tblSampling, stWmocode, "Wind Direction", Format(Now.AddMinutes(-2), "yyyy/MM/dd  HH:mm:ss"), Format(Now, "yyyy/MM/dd  HH:mm:ss"))
                    R = tblSampling.Select("RunwayID = " & tblRunways.Rows(I).Item("RunwayID"))
                    If R.Length = 0 Then
                        txtDirMin.Text = "-"
                    Else
                        If R(0).Item("RunwayParamName") = "Wind Direction" Then
                            ' A minval of 184 becomes 18.4, then 18, and is shown as 180.
                            txtDirMin.Text = CType(Math.Round(R(0).Item("minval") / 10) * 10, String)
                        End If
                    End If
                Catch ex As Exception
                End Try
                Catch ex As Exception
                    ' After the message the loop moves on to the next runway, so one bad runway
                    ' does not stop the others.
                    MessageBox.Show(ex.Message)
                End Try
            Next

            '------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            ' Reached when the runway fetch fails or when something outside the per-runway Try
            ' throws. No further runways are built after it.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
