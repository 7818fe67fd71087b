' Fills the 3-hour and 6-hour precipitation boxes of the synop form whenever their period combo
' changes, and enables the COR combo from its check box. A registry flag picks one of two sources.
' With the flag set, the month's daily rain row is loaded into tblRain and the chosen period is
' read from fixed 3-hour columns. Otherwise the combo text ("start-end" hours) becomes today's
' time range and the "Rain" total for stWmocode comes from tblsamplig. Both tables are form-level
' and are refilled on each change.
Option Compare Text

Imports System.Windows.Forms

Imports MiveNex.mdlConfig
Imports System.Data
Imports System.Data.OleDb

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

#Region "Precipitation"

    Private Sub comboPrecipitation_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboPrecipitation_3.SelectedIndexChanged

        ' The registry flag decides the source for this whole handler; each branch writes to the
        ' same text box.
        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then
            Try
                ' Rows are cleared before the refill so that Rows(0) can only be the row just
                ' fetched. If the fetch fails, the error is logged and the box is cleared.
                tblRain.Rows.Clear()
                ' A non-zero return from the stored-procedure call counts as failure and is turned
                ' into an exception, so the log entry and the cleared box apply to it as well.
                If DatabaseLayer.usp_GettblDaily_Rains(tblRain, Now.Month, stWmocode, Now.Year) <> 0 Then Throw New Exception("usp_GettblDaily_Rains failed")
            Catch ex As Exception
                WriteLog("txtPrecipitation_3 err:" & ex.Message)
                txtPrecipitation_3.Text = ""
                Exit Sub
            End Try
            Try
                ' The selected index maps to one 3-hour column in order: 0 is Rain03, 1 is Rain36
                ' and so on up to 7, which is Rain210. The value is rounded to 2 decimals.
                If comboPrecipitation_3.SelectedIndex = 0 Then
                    Try

                        ' The empty catch means a missing row, a DBNull or a non-numeric value
                        ' leaves the box with whatever it showed before.
                        txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain03")), 2)
                    Catch ex As Exception

                    End Try

                ElseIf comboPrecipitation_3.SelectedIndex = 1 Then
                    Try
                        txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain36")), 2)
                    Catch ex As Exception

                    End Try
                ElseIf comboPrecipitation_3.SelectedIndex = 2 Then
                    Try
                        txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain69")), 2)
                    Catch ex As Exception

                    End Try
                ElseIf comboPrecipitation_3.SelectedIndex = 3 Then
                    Try
                        txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain912")), 2)
                    Catch ex As Exception

                    End Try
                ElseIf comboPrecipitation_3.SelectedIndex = 4 Then
                    Try
                        txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain1215")), 2)
                    Catch ex As Exception

                    End Try
                ElseIf comboPrecipitation_3.SelectedIndex = 5 Then
                    Try
                        txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain1518")), 2)
                    Catch ex As Exception

                    End Try
                ElseIf comboPrecipitation_3.SelectedIndex = 6 Then
                    Try
                        txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain1821")), 2)
                    Catch ex As Exception

                    End Try
                ElseIf comboPrecipitation_3.SelectedIndex = 7 Then
                    Try
                        txtPrecipitation_3.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain210")), 2)
                    Catch ex As Exception

                    End Try
                End If
            Catch ex As Exception
                txtPrecipitation_3.Text = ""
            End Try
        Else
            Try
                ' The item text is split on "-". For example, "6-9" gives a start of today
                ' 06:00:00 and an end of today 09:00:00.
                Dim stmiangin As String = comboPrecipitation_3.SelectedItem
                Dim strList() As String
                strList = Split(stmiangin, "-")
                Dim s As String = strList(0)
                Dim e8 As String = strList(1)
                Dim s1 As String = Format(Now, "yyyy/MM/dd  " & s & ":00:00")
                Dim datestart As Date = Convert.ToDateTime(s1)
                ' Hour 24 is not a valid time of day, so an end of "24" becomes 23:59:59 of the
                ' same day.
                If e8 = "24" Then
                    e8 = "23:59:59"
                    Dim s2 As String = Format(Now, "yyyy/MM/dd  " & e8)
                    Dim dateend As Date = Convert.ToDateTime(s2)
                    DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblsamplig, stWmocode, "Rain", datestart, dateend)
                    ' The sampling total is rounded to 1 decimal, while the daily-table branch
                    ' above rounds to 2.
                    txtPrecipitation_3.Text = Math.Round(tblsamplig.Rows(0).Item("Totalval"), 1)
                Else
                    Dim s3 As String = Format(Now, "yyyy/MM/dd  " & e8 & ":00:00")
                    Dim dateend As Date = Convert.ToDateTime(s3)
                    DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblsamplig, stWmocode, "Rain", datestart, dateend)
                    txtPrecipitation_3.Text = Math.Round(tblsamplig.Rows(0).Item("Totalval"), 1)
                End If

            Catch ex As Exception
                WriteLog("txtPrecipitation_3 err:" & ex.Message)
                txtPrecipitation_3.Text = ""
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Each 6-hour period is the sum of two adjacent 3-hour columns. Each value is rounded to 2
    ''' decimals before adding, so 1.234 and 0.5 give 1.23 + 0.5 = 1.73.
    ''' </summary>
    Private Sub comboPrecipitation_6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboPrecipitation_6.SelectedIndexChanged
        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then
            Try
                tblRain.Rows.Clear()
                If DatabaseLayer.usp_GettblDaily_Rains(tblRain, Now.Month, stWmocode, Now.Year) <> 0 Then Throw New Exception("usp_GettblDaily_Rains failed")
            Catch ex As Exception
                WriteLog("txtPrecipitation_6 err:" & ex.Message)
                txtPrecipitation_6.Text = ""
                Exit Sub
            End Try
            Try
                ' Index 0 covers Rain03+Rain36, 1 covers Rain69+Rain912, 2 covers
                ' Rain1215+Rain1518 and 3 covers Rain1821+Rain210.
                If comboPrecipitation_6.SelectedIndex = 0 Then
                    Try

                        ' If either column is missing or not numeric, the empty catch skips the
                        ' assignment and the previous text stays.
                        txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain03")), 2) + Math.Round(CDbl(tblRain.Rows(0).Item("Rain36")), 2)
                    Catch ex As Exception

                    End Try

                ElseIf comboPrecipitation_6.SelectedIndex = 1 Then
                    Try
                        txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain69")), 2) + Math.Round(CDbl(tblRain.Rows(0).Item("Rain912")), 2)
                    Catch ex As Exception

                    End Try
                ElseIf comboPrecipitation_6.SelectedIndex = 2 Then
                    Try
                        txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain1215")), 2) + Math.Round(CDbl(tblRain.Rows(0).Item("Rain1518")), 2)
                    Catch ex As Exception

                    End Try
                ElseIf comboPrecipitation_6.SelectedIndex = 3 Then
                    Try
                        txtPrecipitation_6.Text = Math.Round(CDbl(tblRain.Rows(0).Item("Rain1821")), 2) + Math.Round(CDbl(tblRain.Rows(0).Item("Rain210")), 2)
                    Catch ex As Exception

                    End Try
                End If
            Catch ex As Exception
                txtPrecipitation_6.Text = "0"
            End Try
        Else

            Try
                WriteLog("txtPrecipitation_6 start:")
                ' This parses the combo text the same way as the 3-hour handler, so an item such
                ' as "0-6" covers today from 00:00:00 to 06:00:00.
                Dim stmiangin As String = comboPrecipitation_6.SelectedItem
                Dim strList() As String, strstart As String, strstart1 As String, stend As String
                strList = Split(stmiangin, "-")
                strstart = strList(0)
                strstart1 = Format(Now, "yyyy/MM/dd " & strstart & ":00:00")
                Dim dateStart As Date = Convert.ToDateTime(strstart1)
                stend = strList(1)
                Dim dateend As Date
                ' An end of "24" is clamped to 23:59:59 because hour 24 cannot be parsed.
                If stend = "24" Then
                    Dim strend As String
                    strend = Format(Now, "yyyy/MM/dd 23:59:59")
                    dateend = Convert.ToDateTime(strend)
                Else
                    Dim strend As String
                    strend = Format(Now, "yyyy/MM/dd " & stend & ":00:00")
                    dateend = Convert.ToDateTime(strend)
                End If
                DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblsamplig, stWmocode, "Rain", dateStart, dateend)
                txtPrecipitation_6.Text = Math.Round(tblsamplig.Rows(0).Item("Totalval"), 1)
            Catch ex As Exception
                ' Unlike the 3-hour handler, a failure here only logs the error. The box keeps its
                ' previous value.
                WriteLog("txtPrecipitation_6 err:" & ex.Message)
            End Try
        End If

    End Sub

#End Region

    Private Sub chkCOR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCOR.CheckedChanged
        ' Checking the box selects the second entry and unchecking it returns to the first.
        ' Enabled follows the check state, so the COR combo can only be changed while the box is
        ' checked.
        If chkCOR.Checked = True Then
            comboCOR.SelectedIndex = 1
        Else
            comboCOR.SelectedIndex = 0
        End If
        comboCOR.Enabled = chkCOR.Checked
    End Sub

End Class
