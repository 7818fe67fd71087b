''' <summary>The last report and its present-weather icon on both main windows (tmrLastReportSent).</summary>
<Collection("Live")>
Public Class LastReportTests
    ''' <summary>
    ''' The shared live station fixture that xUnit passes to each test in the "Live" collection;
    ''' every test here writes into its database.
    ''' </summary>
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    ''' <summary>
    ''' Empties tblReports and leaves exactly one report for WMO code 40754, stamped with the
    ''' database's current time, so the forms can only find this report as the last one.
    ''' </summary>
    Private Sub Report(ByVal id As String, ByVal type As String, ByVal content As String)
        S.Db.Execute("DELETE FROM tblReports")
        S.Db.Execute("INSERT INTO tblReports (ReportID, WMOCode, ReportTypeName, ReportContent, ReportDateTime) VALUES ('" & id & "', 40754, '" & type & "', '" & content & "', GETDATE())")
    End Sub

    <Fact>
    Public Sub SynopOnFrmMainAndMetarOnFrmMainSonatiShowTheirWeatherIconAndLastUpdate()
        ' ww 61 (group 76162 after the 5 group) is icon Ph(61).
        Report("40754201512150609", "SYNOP", "ZCZC" & vbCrLf & "AAXX 15061" & vbCrLf & "40754 41460 72508 10150 20050 30010 40120 56012 76162 333 10200=")
        Using f As New frmMain
            ' Calls the timer's handler directly instead of waiting for a tick, so the label and
            ' the icon are filled before the asserts run.
            f.tmrLastReportSent_Tick(Nothing, EventArgs.Empty)
            Dim pic As PictureBox = Station.Part(f, "picPhnomena")
            ' Only the sizes are compared: the shown image must match the size of the ICONS file
            ' that f.Ph(61) names, with no pixel check.
            Assert.Equal(New Bitmap(Path.Combine(S.ExeDir, "ICONS", f.Ph(61) & ".png")).Size, pic.Image.Size)
            Dim text As String = CType(Station.Part(f, "lbllastreport"), Label).Text
            Assert.Contains("SYNOP", text)
            ' The report ID 40754201512150609 ends in 09, and the label must end with the same two
            ' digits.
            Assert.EndsWith("09", text)
            ' Stops the form's timer before disposal so it cannot tick again while the next report
            ' is set up.
            Station.Part(f, "tmrLastReportSent").Enabled = False
        End Using
        ' Haze (HZ) in the METAR is code 5.
        Report("40754201512150612", "METAR", "ZCZC" & vbCrLf & "SAIR31 OIII 150600" & vbCrLf & "METAR OIII 150600Z 27005KT 4000 HZ SCT030 20/05 Q1015=")
        ' frmMainSonati's own start shows the last report and the time of the latest reading.
        S.Sensors("Temp|1|21.5|3", "RH|2|40|9")
        ' Reads the newest sensor update time from the database so the label can be checked
        ' against the value the form should format.
        Dim latest As Date = CDate(S.Db.Execute("SELECT MAX(LastValueUpdatedDateTime) FROM tblJoinSensorType_LoggerModule").Rows(0)(0))
        Using f As New frmMainSonati, msg As New MsgBoxCatcher
            f.Show()
            ' Disables the _tmrAlarmSynMet timer held by mdlConfig so it does not run during the
            ' asserts.
            CType(Station.GetField("mdlConfig", "_tmrAlarmSynMet"), Timers.Timer).Enabled = False
            ' The label must use a 24-hour yyyy/MM/dd HH:mm:ss format; for example, a latest
            ' update at 6:05:09 PM on 15 Dec 2015 reads 2015/12/15 18:05:09.
            Assert.Equal(Format(latest, "yyyy/MM/dd HH:mm:ss"), CType(Station.Part(f, "lblLastUpdated"), Label).Text)
            Dim pic As PictureBox = Station.Part(f, "picPhnomena")
            Assert.NotNull(pic.Image)
            Assert.Contains("METAR", CType(Station.Part(f, "lbllastreport"), Label).Text)
            Station.Part(f, "tmrLastReportSent").Enabled = False
        End Using
    End Sub

    <Fact>
    Public Sub TheLastReportOnFrmMainLiesWithinTheWindow()
        Report("40754201512150610", "SYNOP", "ZCZC" & vbCrLf & "AAXX 15061" & vbCrLf & "40754 41460 72508 10150 20050 30010 40120 56012 76162 333 10200=")
        ' frmMain's own start shows the last report.
        Using f As New frmMain
            f.Show()
            CType(Station.GetField("mdlConfig", "_tmrAlarmSynMet"), Timers.Timer).Enabled = False
            Station.StopTimers(f)
            Dim lbl As Label = Station.Part(f, "lbllastreport")
            ' Maps the label's client area to screen coordinates and back into the form's, so its
            ' real position inside the window is found however deeply it is nested.
            Dim shown As Rectangle = f.RectangleToClient(lbl.RectangleToScreen(lbl.ClientRectangle))
            Assert.Contains("SYNOP", lbl.Text)
            ' Both must hold: the mapped rectangle lies in the form's client area, and the label's
            ' bounds lie in its parent; the rectangle text is shown if this fails.
            Assert.True(f.ClientRectangle.Contains(shown) AndAlso lbl.Parent.ClientRectangle.Contains(lbl.Bounds), shown.ToString)
        End Using
    End Sub
End Class
