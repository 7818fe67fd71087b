''' <summary>CLIMAT (frmClimat) refreshed from tblDaily for last month, every day of which is stored.</summary>
<Collection("Reports")>
Public Class ClimatDaysTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    ''' <summary>
    ''' Stores one tblDaily row for each day of last month, all with the same readings, then
    ''' refreshes the CLIMAT form and generates it so that its groups come from those rows.
    ''' </summary>
    <Fact>
    Public Sub AMonthWithEveryDayHasNoMissingDaysAndItsSunshine()
        ' Goes back to day 1 of this month, then one month back: on 15 March, AddDays(-14) gives 1
        ' March and AddMonths(-1) gives 1 February.
        Dim first As Date = Today.AddDays(1 - Today.Day).AddMonths(-1)
        For d As Integer = 0 To Date.DaysInMonth(first.Year, first.Month) - 1
            S.Db.Execute("INSERT INTO tblDaily (WMOCode, DateTimeMilady, AirTemperatureMax, AirTemperatureMin, AirTemperatureAvg, RainSum, SunShine, AirPressureAvg, QFFAvg, WaperPressure) " &
                         "VALUES (40754, '" & first.AddDays(d).ToString("yyyy-MM-dd") & "', 18.2, 6.5, 12.4, 1, 7, 885.3, 1015.2, 9.2)")
        Next
        Try
            Using catcher As New MsgBoxCatcher, main As New frmMain
                Station.Modal(Sub() Station.Invoke(main, "mnuSubClimat_Click", Nothing, EventArgs.Empty), "frmClimatptr",
                    Sub(f)
                        CType(Station.Part(f, "cmbMonth"), ComboBox).SelectedItem = first.ToString("MM")
                        CType(Station.Part(f, "cmbYear"), ComboBox).SelectedItem = first.ToString("yyyy")
                        Station.Click(f, "btnRefresh")
                        Station.Click(f, "Button1")
                        Dim text As String = CType(Station.Part(f, "txtClimat"), TextBox).Text
                        ' The daily means become groups 1 to 3: 885.3 → 18853, 1015.2 → 20152 and
                        ' 12.4 → 30124. With every day stored, the groups 8000000 and 9000000 are
                        ' expected.
                        Assert.True(text.Contains(" 111 18853 20152 30124") AndAlso text.Contains(" 8000000 9000000 "), text)
                        ' Sunshine is summed over the month, so 7 hours × 31 days gives " 7217".
                        Assert.Contains(" 7" & (7 * Date.DaysInMonth(first.Year, first.Month)).ToString("000"), text)
                    End Sub)
            End Using
        Finally
            ' Runs even when an assertion fails, so the daily rows never reach later tests in the
            ' collection.
            S.Db.Execute("DELETE FROM tblDaily")
        End Try
    End Sub
End Class
