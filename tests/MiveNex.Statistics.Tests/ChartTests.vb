''' <summary>
''' Statistical reports ▸ Chart from the traditional station's main window: the item is listed, opens
''' the chart form, and the Excel it fills and shows keeps both sensors' samples and series.
''' </summary>
<Collection("statistics")>
Public Class ChartTests
    <Fact>
    Public Sub ChartIsListedAndTheShownWorkbookHoldsBothSensors()
        ' A fresh directory per run keeps one run's Book1.txt from satisfying the wait below in
        ' another.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mivenex-chart-" & Guid.NewGuid.ToString("N"))
        ' The directory named by EXCEL_STUB_DIR is where Book1.txt, holding the workbook the code
        ' shows, is read from below.
        Environment.SetEnvironmentVariable("EXCEL_STUB_DIR", dir)
        Try
            Using main As New frmMainSonati, msg As New MsgBoxCatcher
                main.Show()
                ' Both timers are turned off so nothing fires during the test. tmrAlarmSynMet is a
                ' shared property of mdlConfig, hence GetValue(Nothing) through reflection.
                Ctl(Of Timer)(main, "tmrLastReportSent").Enabled = False
                CType(main.GetType().Assembly.GetType("MiveNex.mdlConfig").GetProperty("tmrAlarmSynMet").GetValue(Nothing), Timers.Timer).Enabled = False
                Dim item As ToolStripMenuItem = Ctl(Of ToolStripMenuItem)(main, "mnuSubChart")
                Assert.True(item.Available)
                item.PerformClick()
                ' The form opened by the menu item is the newest frmReportBySensorNameCHART in
                ' OpenForms.
                Dim f As frmReportBySensorNameCHART = Application.OpenForms.OfType(Of frmReportBySensorNameCHART)().Last()
                Ctl(Of ComboBox)(f, "ComboBox1").SelectedItem = "Air Temperature"
                Ctl(Of ComboBox)(f, "ComboBox2").SelectedItem = "Wind Speed"
                Range(f, New Date(2026, 11, 1), New Date(2026, 11, 1, 23, 0, 0))
                Raise(f, "Button4_Click")
                f.Close()
            End Using
            ' What Excel shows is kept a moment after the last change.
            Dim book As String = Path.Combine(dir, "Book1.txt"), deadline As Date = Now.AddSeconds(10)
            ' AndAlso binds tighter than OrElse. The loop ends once the file exists and holds
            ' "[Chart1]", or after 10 seconds, whichever comes first.
            Do Until File.Exists(book) AndAlso File.ReadAllText(book).Contains("[Chart1]") OrElse Now > deadline
                Threading.Thread.Sleep(200)
            Loop
            ' The sheet has temperature in column A, wind in column B and time in column C, with
            ' rows 2–4 for the day's three samples. Both series take C2:C4 as their x values.
            Assert.Equal({"[Sheet1]", "Air Temperature" & vbTab & "Wind Speed" & vbTab & "Date Time", "10.5" & vbTab & "3.4" & vbTab & "2026/11/01-10:00:00",
                          "12.34" & vbTab & "5" & vbTab & "2026/11/01-10:10:00", "8" & vbTab & "4.1" & vbTab & "2026/11/01-10:20:00", "[Chart1] xl3DLine",
                          "Air Temperature" & vbTab & "=Sheet1!A2:A4" & vbTab & "=Sheet1!C2:C4", "Wind Speed" & vbTab & "=Sheet1!B2:B4" & vbTab & "=Sheet1!C2:C4"}, File.ReadAllLines(book))
        Finally
            Environment.SetEnvironmentVariable("EXCEL_STUB_DIR", Nothing)
            ' The directory goes even when an assertion fails, and the variable is cleared first
            ' so later tests don't write into it.
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
        End Try
    End Sub
End Class
