' Reacts to a change of comboTime by enabling only the input groups that apply to the chosen time
' text, picking default 3- and 6-hour precipitation periods from its index, and, when the rbSonati
' registry flag is set, filling the rainfall boxes from DatabaseLayer reads for the current month,
' year and stWmocode. The StationTime registry value decides how today's and yesterday's eight
' slot columns are split between txtPrecipitation_6 and txtPrecipitation_24. For any other
' StationTime value, the handler reads the slots picked by the two precipitation combos instead.
' The tblRain and tblRain24 fields are refilled on each change and kept between calls. Option
' Compare Text makes the string tests here, including the Select Case ranges, text comparisons.
Option Compare Text
Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Today's slot row from usp_GettblDaily_Rains. It stays on the form between changes and is
    ''' replaced by an empty table when the read throws or returns nonzero, so a later Rows(0) read
    ''' throws.
    ''' </summary>
    Dim tblRain As DataTable
    ''' <summary>
    ''' Holds the sum24 row from usp_GettblDaily_Rains24. Nothing here resets it after a failed
    ''' read.
    ''' </summary>
    Dim tblRain24 As DataTable

    ''' <summary>
    ''' Enabled only when the time text is 21; every other choice disables it.
    ''' </summary>
    Friend WithEvents grboxMaxWind24 As System.Windows.Forms.GroupBox

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboTime.SelectedIndexChanged
        ' Index 2 leaves comboPrecipitation_6's visibility as it was; every other index shows it,
        ' and nothing in this handler hides it.
        If comboTime.SelectedIndex = 2 Then
        Else
            comboPrecipitation_6.Visible = True
        End If

        ' Times outside these two sets of four leave txtIR unchanged, so it keeps the value set by
        ' the previous choice.
        If comboTime.Text = "00" Or comboTime.Text = "06" Or comboTime.Text = "12" Or comboTime.Text = "18" Then
            txtIR.Text = "1"
        End If

        If comboTime.Text = "03" Or comboTime.Text = "09" Or comboTime.Text = "15" Or comboTime.Text = "21" Then
            txtIR.Text = "4"
        End If

        If comboTime.Text = "03" Then
            txtMinTemperature.Enabled = True
        Else
            txtMinTemperature.Enabled = False
        End If

        If comboTime.Text = "15" Then
            txtMaxTemperature.Enabled = True
        Else
            txtMaxTemperature.Enabled = False
        End If

        If comboTime.Text = "21" Then
            grboxMaxWind24.Enabled = True
        Else
            grboxMaxWind24.Enabled = False
        End If

        Select Case comboTime.Text

            ' With text comparison these ranges match any text sorting between the bounds, such as
            ' "03", "030" or "04", not only the listed hours.
            Case "03" To "04", "09" To "10", "15" To "16"
                GroupBox11.Enabled = True
                GroupBox12.Enabled = True
            Case Else
                GroupBox11.Enabled = False
                GroupBox12.Enabled = False
        End Select

        Select Case comboTime.Text

            ' The same pattern as above: the pair is enabled only for 06 (or text up to 07), and
            ' the next block does the same for 18.
            Case "06" To "07"
                GroupBox9.Enabled = True
                grboxEvaporation.Enabled = True
            Case Else
                GroupBox9.Enabled = False
                grboxEvaporation.Enabled = False
        End Select

        Select Case comboTime.Text

            Case "18" To "19"
                GroupBox13.Enabled = True
                grRad2.Enabled = True
            Case Else
                GroupBox13.Enabled = False
                grRad2.Enabled = False
        End Select

        ' Selects the slot before the chosen time, wrapping around: index 0 gives 7, index 3 gives
        ' 2, and an unselected -1 gives 6.
        comboPrecipitation_3.SelectedIndex = (comboTime.SelectedIndex + 7) Mod 8

        ' Equivalent to ((index + 7) Mod 8) \ 2, the six-hour period that holds the slot chosen
        ' above: index 0 gives slot 7 and period 3, and index 5 gives slot 4 and period 2. Indices
        ' outside 0 to 7 leave the combo as it was.
        If comboTime.SelectedIndex = 0 Then
            comboPrecipitation_6.SelectedIndex = 3
        ElseIf comboTime.SelectedIndex = 2 Then
            comboPrecipitation_6.SelectedIndex = 0
        ElseIf comboTime.SelectedIndex = 4 Then
            comboPrecipitation_6.SelectedIndex = 1
        ElseIf comboTime.SelectedIndex = 6 Then
            comboPrecipitation_6.SelectedIndex = 2
        ElseIf comboTime.SelectedIndex = 1 Then
            comboPrecipitation_6.SelectedIndex = 0
        ElseIf comboTime.SelectedIndex = 3 Then
            comboPrecipitation_6.SelectedIndex = 1
        ElseIf comboTime.SelectedIndex = 5 Then
            comboPrecipitation_6.SelectedIndex = 2
        ElseIf comboTime.SelectedIndex = 7 Then
            comboPrecipitation_6.SelectedIndex = 3
        End If
        ' Rainfall totals are filled only when the rbSonati flag is set; otherwise the boxes keep
        ' whatever they held. The outer Try logs any failure and clears the 24-hour box, but a bad
        ' read can still leave some boxes updated and others stale.
        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then
            Try
                ' The registry is read again for each StationTime test. A value matching neither
                ' text falls to the final Else, which uses the combo selections.
                If GetRegKey("Software\Lordabex\AWS\Config", "StationTime") = "12 ساعته" Then


                    ' At index 1 only the 24-hour total is shown, taken from the database, and the
                    ' period combos and 6-hour box are locked. txtPrecipitation_3's enabled state
                    ' is not touched.
                    If comboTime.SelectedIndex = 1 Then
                        comboPrecipitation_3.Enabled = False
                        comboPrecipitation_6.Enabled = False
                        txtPrecipitation_6.Enabled = False

                        Try
                            DatabaseLayer.usp_GettblDaily_Rains24(tblRain24, Now.Month, stWmocode, Now.Year)
                            ' The sum24 cell is rounded to two decimals and converted implicitly
                            ' to text. An empty table or a null cell throws, which is logged and
                            ' leaves the box with its old text.
                            txtPrecipitation_24.Text = Math.Round(tblRain24.Rows(0)("sum24"), 2)
                        Catch ex As Exception
                            WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                        End Try


                    ElseIf comboTime.SelectedIndex = 2 Then
                        ' A fresh local table on each change, so yesterday's values never carry
                        ' over from an earlier call.
                        Dim tblYesterday As New DataTable
                        comboPrecipitation_3.Enabled = False
                        comboPrecipitation_6.Enabled = False
                        txtPrecipitation_6.Enabled = True
                        lbl6mm.Text = "مجموع بارندگی 18 ساعته 06-12 " & vbNewLine & "(میلیمتر)"


                        ' Load errors are logged and the table is cleared. A failed load then
                        ' surfaces when the sum below reads row 0, and that sum's failure clears
                        ' txtPrecipitation_6.
                        Try
                            If DatabaseLayer.usp_GettblDaily_Rains(tblRain, Now.Month, stWmocode, Now.Year) <> 0 Then tblRain = New DataTable
                        Catch ex As Exception
                            WriteLog("tblRain sonati" & ex.Message)
                            tblRain = New DataTable

                        End Try

                        Try
                            ' A failure here is swallowed without a log. tblYesterday then has no
                            ' rows and the sum below throws.
                            DatabaseLayer.usp_GettblDaily_Rains_yesterday(tblYesterday, Now.Month, stWmocode, Now.Year)
                        Catch ex As Exception

                        End Try
                        Try
                            ' Adds today's Rain03 and Rain36 to yesterday's Rain1215 through
                            ' Rain210. Each term is rounded to two decimals before adding, so
                            ' 0.004 plus 0.004 gives 0 where rounding the total would give 0.01.
                            txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain1215")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain1518")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain1821")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain210")), 2)
                        Catch ex As Exception
                            WriteLog("txtPrecipitation_6 sonati" & ex.Message)
                            txtPrecipitation_6.Text = ""
                            txtPrecipitation_24.Text = ""

                        End Try

                        Try
                            ' Reads the 6-hour box back as a number and adds yesterday's Rain69
                            ' and Rain912, so the two boxes together count all eight slot columns.
                            ' The text round trip uses the current culture's number format.
                            txtPrecipitation_24.Text = CDbl(txtPrecipitation_6.Text) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain69")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain912")), 2)
                        Catch ex As Exception
                            WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                            ' If yesterday's morning slots can't be read, the 24-hour box shows
                            ' the 18-hour figure instead. An empty txtPrecipitation_6 makes CDbl
                            ' throw here, and the outer Try logs that.
                            txtPrecipitation_24.Text = CDbl(txtPrecipitation_6.Text)
                        End Try


                    Else
                        ' Any other index re-enables what indices 1 and 2 locked and restores the
                        ' label. It reads no data, so the precipitation boxes keep their previous
                        ' text.
                        comboPrecipitation_3.Enabled = True
                        txtPrecipitation_3.Enabled = True
                        comboPrecipitation_6.Enabled = True
                        txtPrecipitation_6.Enabled = True
                        lbl6mm.Text = "مجموع بارندگی 6 ساعته" & vbNewLine & "(میلیمتر)"
                    End If

                ElseIf GetRegKey("Software\Lordabex\AWS\Config", "StationTime") = "15 ساعته" Then


                    ' Same steps as the branch above, with a different split. Here the 6-hour box
                    ' adds only yesterday's Rain1821 and Rain210 to today's two slots, and the
                    ' 24-hour box adds Rain69 through Rain1518, so each column is still counted
                    ' once.
                    If comboTime.SelectedIndex = 1 Then
                        comboPrecipitation_3.Enabled = False
                        comboPrecipitation_6.Enabled = False
                        txtPrecipitation_6.Enabled = False

                        Try
                            DatabaseLayer.usp_GettblDaily_Rains24(tblRain24, Now.Month, stWmocode, Now.Year)
                            txtPrecipitation_24.Text = Math.Round(tblRain24.Rows(0)("sum24"), 2)
                        Catch ex As Exception
                            WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                        End Try


                    ElseIf comboTime.SelectedIndex = 2 Then
                        Dim tblYesterday As New DataTable
                        comboPrecipitation_3.Enabled = False
                        comboPrecipitation_6.Enabled = False
                        txtPrecipitation_6.Enabled = True
                        lbl6mm.Text = "مجموع بارندگی 12 ساعته 06-18 " & vbNewLine & "(میلیمتر)"


                        Try
                            If DatabaseLayer.usp_GettblDaily_Rains(tblRain, Now.Month, stWmocode, Now.Year) <> 0 Then tblRain = New DataTable
                        Catch ex As Exception
                            WriteLog("tblRain sonati" & ex.Message)
                            tblRain = New DataTable
                        End Try

                        Try
                            ' As in the other branch, a failed read of yesterday is not logged and
                            ' shows up as a failure of the sums below.
                            DatabaseLayer.usp_GettblDaily_Rains_yesterday(tblYesterday, Now.Month, stWmocode, Now.Year)
                        Catch ex As Exception

                        End Try
                        Try
                            txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain1821")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain210")), 2)
                        Catch ex As Exception
                            WriteLog("txtPrecipitation_6 sonati" & ex.Message)
                            txtPrecipitation_6.Text = ""
                            txtPrecipitation_24.Text = ""
                        End Try

                        Try
                            txtPrecipitation_24.Text = CDbl(txtPrecipitation_6.Text) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain69")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain912")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain1215")), 2) + Math.Round(CDbl(tblYesterday.Rows(0)("Rain1518")), 2)
                        Catch ex As Exception
                            WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                            ' Same fallback as the other branch. An empty txtPrecipitation_6 sends
                            ' the CDbl failure to the outer handler.
                            txtPrecipitation_24.Text = CDbl(txtPrecipitation_6.Text)
                        End Try


                    Else
                        comboPrecipitation_3.Enabled = True
                        txtPrecipitation_3.Enabled = True
                        comboPrecipitation_6.Enabled = True
                        txtPrecipitation_6.Enabled = True
                        lbl6mm.Text = "مجموع بارندگی 6 ساعته" & vbNewLine & "(میلیمتر)"
                    End If

                Else
                    ' For any other StationTime value, today's row is read, and the boxes show the
                    ' slots chosen by the precipitation combos, which this handler has just set
                    ' from comboTime.
                    Try
                        If DatabaseLayer.usp_GettblDaily_Rains(tblRain, Now.Month, stWmocode, Now.Year) <> 0 Then tblRain = New DataTable

                    Catch ex As Exception
                        WriteLog("tblRain sonati" & ex.Message)
                        tblRain = New DataTable
                    End Try

                    Try
                        ' Each case has its own silent Catch, so a missing row or cell leaves
                        ' txtPrecipitation_6 with its previous text. Example: time index 0 set
                        ' comboPrecipitation_6 to 3, so the box shows Rain1821 plus Rain210.
                        If comboPrecipitation_6.SelectedIndex = 0 Then
                            Try
                                txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2)
                            Catch ex As Exception

                            End Try
                        ElseIf comboPrecipitation_6.SelectedIndex = 1 Then

                            Try
                                txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain69")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain912")), 2)
                            Catch ex As Exception

                            End Try

                        ElseIf comboPrecipitation_6.SelectedIndex = 2 Then

                            Try
                                txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1215")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain1518")), 2)
                            Catch ex As Exception

                            End Try

                        ElseIf comboPrecipitation_6.SelectedIndex = 3 Then
                            Try
                                txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1821")), 2) + Math.Round(CDbl(tblRain.Rows(0)("Rain210")), 2)
                            Catch ex As Exception

                            End Try

                        End If
                    Catch ex As Exception
                        txtPrecipitation_6.Text = ""
                    End Try

                    Try
                        ' Maps indices 0 to 7 onto the eight slot columns in order, Rain03 through
                        ' Rain210. With time index 0 the combo holds 7 and the box shows Rain210.
                        ' Inner failures again leave the old text.
                        If comboPrecipitation_3.SelectedIndex = 0 Then
                            Try
                                txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain03")), 2)
                            Catch ex As Exception

                            End Try
                        ElseIf comboPrecipitation_3.SelectedIndex = 1 Then
                            Try
                                txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain36")), 2)
                            Catch ex As Exception

                            End Try
                        ElseIf comboPrecipitation_3.SelectedIndex = 2 Then
                            Try
                                txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain69")), 2)
                            Catch ex As Exception

                            End Try
                        ElseIf comboPrecipitation_3.SelectedIndex = 3 Then
                            Try
                                txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain912")), 2)
                            Catch ex As Exception

                            End Try
                        ElseIf comboPrecipitation_3.SelectedIndex = 4 Then
                            Try
                                txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1215")), 2)
                            Catch ex As Exception

                            End Try
                        ElseIf comboPrecipitation_3.SelectedIndex = 5 Then
                            Try
                                txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1518")), 2)
                            Catch ex As Exception

                            End Try
                        ElseIf comboPrecipitation_3.SelectedIndex = 6 Then
                            Try
                                txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain1821")), 2)
                            Catch ex As Exception

                            End Try
                        ElseIf comboPrecipitation_3.SelectedIndex = 7 Then
                            Try
                                txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0)("Rain210")), 2)
                            Catch ex As Exception

                            End Try
                        End If
                    Catch ex As Exception
                        txtPrecipitation_3.Text = "0"
                    End Try

                    Try
                        ' The 24-hour total comes from its own read, whatever the combos select.
                        DatabaseLayer.usp_GettblDaily_Rains24(tblRain24, Now.Month, stWmocode, Now.Year)
                        txtPrecipitation_24.Text = Math.Round(tblRain24.Rows(0)("sum24"), 2)
                    Catch ex As Exception
                        WriteLog("txtPrecipitation_24 sonati" & ex.Message)
                    End Try

                End If
            Catch ex As Exception
                WriteLog("precipitation sonati" & ex.Message)
                txtPrecipitation_24.Text = ""

            End Try

        End If

        ' Runs whether or not rbSonati is set. The 24-hour box accepts typing only when the
        ' selected item is 06, compared late-bound as text.
        If comboTime.SelectedItem = "06" Then txtPrecipitation_24.Enabled = True Else txtPrecipitation_24.Enabled = False


    End Sub


End Class
