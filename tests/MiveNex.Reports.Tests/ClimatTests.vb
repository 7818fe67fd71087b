''' <summary>CLIMAT (frmClimat, modal) opened from the main window, generated, stored with its BUFR, sent.</summary>
<Collection("Reports")>
Public Class ClimatTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    ''' <summary>
    ''' Types a complete month into the form and generates it with Button1. It then saves with
    ''' Button2 while both sending and BUFR are checked.
    ''' </summary>
    <Fact>
    Public Sub GenerateSaveAndSendShowsGreen()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Modal(Sub() Station.Invoke(main, "mnuSubClimat_Click", Nothing, EventArgs.Empty), "frmClimatptr",
                Sub(f)
                    Station.SetText(f, "cmbMonth", "11", "txtStationCode", "40754", "txtStationName", "Test", "txtAvgPressure", "885.3", "txtAvgQFF", "1015.2",
                                    "txtAvgTemp", "12.4", "txtEnheraf", "3.1", "txtAvgMaxTemp", "18.2", "txtAvgMinTemp", "6.5", "txtAvgVaper", "9.2",
                                    "txtSumRain", "35", "txtRain1", "6", "txtSumSunShine", "210", "txtPercentSunShine", "70",
                                    "txtNoDaysPressure", "0", "txtNoDaysTemp", "0", "txtNoDaysTempMax", "0", "txtNoDaysTempMin", "0",
                                    "txtNoDaysVaper", "0", "txtNoDaysRain", "0", "txtNoDaysSunShine", "0", "txt2TempAvg", "11.8", "txt2Enheraf", "")
                    Station.Click(f, "Button1")
                    Dim text As String = CType(Station.Part(f, "txtClimat"), TextBox).Text
                    ' A normal mean temperature without its deviation keeps group 3 of section 222 five figures long.
                    Assert.Matches(" 222[^=]* 30118///[ =\r]", text)
                    Dim lines() As String = text.Split({vbCrLf}, StringSplitOptions.None)
                    ' The bulletin is four lines separated by CRLF. The captured message texts go
                    ' into the failure message to show why generation stopped.
                    Assert.True(lines.Length = 4, String.Join("|", catcher.Texts) & text)
                    Assert.Equal("ZCZC", lines(0))
                    Assert.Matches("^CSIR40 OIII \d{6}$", lines(1))
                    ' The year is cut to three digits: 2024 Mod 1000 is 24, formatted as "024".
                    ' The typed values map to groups: 12.4 with deviation 3.1 → 30124031, max 18.2
                    ' with min 6.5 → 401820065, rain 35 with 6 → 60035/06, and sunshine 210 with
                    ' 70 percent → 7210070.
                    Assert.StartsWith("CLIMAT 11" & Format(CType(Station.Part(f, "cmbYear"), ComboBox).Text Mod 1000, "000") & " 40754 111 18853 20152 30124031 401820065 5092 60035/06 7210070 ", lines(2))
                    Assert.Equal("NNNN", lines(3))

                    CType(Station.Part(f, "chbxSending"), CheckBox).Checked = True
                    CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = True
                    ' Button2 stores the bulletin. The CLIMAT row and the CLIMAT_BUFR row holding
                    ' the BUFR bytes are then read back through S.Report.
                    Station.Click(f, "Button2")
                    Dim row As DataRow = S.Report("CLIMAT")
                    Assert.True(row IsNot Nothing, String.Join("|", catcher.Texts) & S.Logs())
                    Assert.StartsWith("ZCZC ", row("ReportContent").ToString)
                    ' The stored ID begins with the station code followed by 06.
                    Assert.StartsWith("4075406", row("ReportID").ToString)
                    Dim bufr As DataRow = S.Report("CLIMAT_BUFR")
                    Assert.True(bufr IsNot Nothing, S.Logs())
                    Dim decoded = Station.Decode(CType(bufr("BufrContent"), Byte()))
                    ' The month element of the decoded BUFR is expected to be last month's number.
                    Assert.Contains(New KeyValuePair(Of String, String)("month", CStr(Now.AddMonths(-1).Month)), decoded)
                    Assert.True(Station.TurnsGreen(S, CType(Station.Part(f, "lblstatus"), Label)), "status label not green")
                End Sub)
        End Using
    End Sub
End Class
