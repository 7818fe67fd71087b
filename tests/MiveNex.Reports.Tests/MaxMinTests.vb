''' <summary>MINMAX (frmMaxMin) opened from the main window, generated with its range checks, stored, sent.</summary>
<Collection("Reports")>
Public Class MaxMinTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    ''' <summary>
    ''' Invokes the menu handler and returns the form it leaves in mdlConfig.frmMinmaxptr. Callers
    ''' close and dispose that form in their Finally.
    ''' </summary>
    Private Function Open(ByVal main As frmMain) As Form
        Station.Invoke(main, "mnuSubMaxMin_Click", Nothing, EventArgs.Empty)
        Return CType(Station.ProgramType("mdlConfig").GetField("frmMinmaxptr").GetValue(Nothing), Form)
    End Function

    <Fact>
    Public Sub GenerateSaveAndSendShowsGreen()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Dim f As Form = Open(main)
            Try
                Station.SetText(f, "txttempmax", "31.6", "txttempmin", "-4.5", "txthummax", "85", "txthummin", "40", "txtwdmax", "270", "txtwsmax", "12")
                Station.Click(f, "btnSynop")
                Dim lines() As String = CType(Station.Part(f, "txtminmax"), TextBox).Text.Split({vbCrLf}, StringSplitOptions.None)
                Assert.Equal("ZCZC", lines(0))
                Assert.Matches("^MMIR43 OIII \d{6}$", lines(1))
                ' Traced: 31.6 → 10316, −4.5 → 21045 (sign 1), humidity 85 → 30085 and 40 → 40040,
                ' and wind 270 at 12 → 52712. The humidity and wind groups are expected only up to
                ' hour 10 of the clock, so the expected line depends on when the test runs.
                Assert.Equal(If(Now.Hour <= 10, "40754 10316 21045 30085 40040 52712=", "40754 10316 21045="), lines(2))
                Assert.Equal("NNNN", lines(3))

                CType(Station.Part(f, "chbxSending"), CheckBox).Checked = True
                Station.Click(f, "btnSendSyn")
                Dim row As DataRow = S.Report("MINMAX")
                Assert.True(row IsNot Nothing, String.Join("|", catcher.Texts) & S.Logs())
                Assert.StartsWith("ZCZC ", row("ReportContent").ToString)
                Assert.Contains("40754 10316 21045", row("ReportContent").ToString)
                ' The ID is the station code, then 07, then ten characters that must equal the
                ' LastCreationReportTimeMINMAX config value.
                Assert.StartsWith("4075407", row("ReportID").ToString)
                Assert.Equal(Mid(row("ReportID").ToString, 8, 10), GetConfig("LastCreationReportTimeMINMAX"))
                Assert.True(Station.TurnsGreen(S, CType(Station.Part(f, "lblstatus"), Label)), "status label not green")
            Finally
                f.Close()
                f.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TemperatureOutOfRangeGetsItsMessageAndNoBulletin()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Dim f As Form = Open(main)
            Try
                ' 56 is out of range for the maximum, so message _0161 must appear. txtminmax is
                ' emptied first, so if it stays empty no bulletin was written.
                Station.SetText(f, "txttempmax", "56", "txttempmin", "10", "txthummax", "85", "txthummin", "40", "txtwdmax", "270", "txtwsmax", "12", "txtminmax", "")
                Station.Click(f, "btnSynop")
                Assert.Contains(Station.Msg("_0161"), catcher.Texts)
                Assert.Equal("", CType(Station.Part(f, "txtminmax"), TextBox).Text)
            Finally
                f.Close()
                f.Dispose()
            End Try
        End Using
    End Sub
End Class
