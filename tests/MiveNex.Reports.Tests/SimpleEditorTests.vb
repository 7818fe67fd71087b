''' <summary>Free-text report (frmSimpleEditor, modal) from the main window: stored, sent.</summary>
<Collection("Reports")>
Public Class SimpleEditorTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        ' Leaves tblMiscellaneous empty, so the single-row check below counts only this test's
        ' report.
        s.Clear()
    End Sub

    <Fact>
    Public Sub SaveAndSendShowsGreen()
        ' A whole bulletin for day 15, term 06, which must be stored verbatim.
        Const Bulletin As String = "ZCZC" & vbCrLf & "SMIR40 OIII 150600" & vbCrLf & "AAXX 15061" & vbCrLf & "40754 32970 72705 10152 20050=" & vbCrLf & "NNNN"
        Using catcher As New MsgBoxCatcher, main As New frmMain
            ' The handler shows the editor modally and blocks, so the body runs from Modal's timer
            ' once the form behind frmSimpleEditorptr is visible.
            Station.Modal(Sub() Station.Invoke(main, "mnusubSendViaSimpleEditor_Click", Nothing, EventArgs.Empty), "frmSimpleEditorptr",
                Sub(f)
                    CType(Station.Part(f, "rbSyn"), RadioButton).Checked = True
                    CType(Station.Part(f, "cmbUTC"), ComboBox).SelectedItem = "06"
                    Station.SetText(f, "txtStationWmocode", "40754", "txtReport", Bulletin)
                    Station.Click(f, "btnSave")
                    Dim t As DataTable = S.Db.Execute("SELECT * FROM tblMiscellaneous WHERE ReportTypeName = 'SYNOP'")
                    ' On failure, every caught message box text and the program's logs are shown.
                    Assert.True(t.Rows.Count = 1, String.Join("|", catcher.Texts) & S.Logs())
                    Assert.Equal(Bulletin, t.Rows(0)("MiscellaneousContent"))
                    ' The stored dt is today's date followed by 0601: the 06 picked in cmbUTC,
                    ' then 01.
                    Assert.Equal(Format(Now, "yyyyMMdd") & "0601", t.Rows(0)("dt"))
                    Assert.Equal("observer", t.Rows(0)("Username"))
                    Assert.Contains(Station.Msg("_0026"), catcher.Texts)
                    ' TurnsGreen marks the rows of tblMiscellaneous sent, because the editor
                    ' stores its reports there rather than in tblReports.
                    Assert.True(Station.TurnsGreen(S, CType(Station.Part(f, "lblstatus"), Label), "tblMiscellaneous"), "status label not green")
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MetarAndSpeciCarryTheClockTime()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Modal(Sub() Station.Invoke(main, "mnusubSendViaSimpleEditor_Click", Nothing, EventArgs.Empty), "frmSimpleEditorptr",
                Sub(f)
                    ' Before the half hour the METAR group, from it the SPECI group, took the rounded hour.
                    For Each rb As String In {"rbMet", "rbSpeci"}
                        ' Unchecking first ensures that setting Checked to True is a real change,
                        ' so the form refills txtReport.
                        CType(Station.Part(f, rb), RadioButton).Checked = False
                        ' Both times are taken around the refill, so a minute that rolls over in
                        ' between still passes.
                        Dim before As String = Format(Now, "ddHHmm")
                        CType(Station.Part(f, rb), RadioButton).Checked = True
                        Dim text As String = CType(Station.Part(f, "txtReport"), TextBox).Text
                        ' The time group is the third space-separated group of the third line.
                        Dim group As String = text.Split(New String() {vbCrLf}, StringSplitOptions.None)(2).Split(" "c)(2)
                        Assert.True(group.StartsWith(before) OrElse group.StartsWith(Format(Now, "ddHHmm")), rb & ": " & text)
                    Next
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyStationCodeGetsItsMessage()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Modal(Sub() Station.Invoke(main, "mnusubSendViaSimpleEditor_Click", Nothing, EventArgs.Empty), "frmSimpleEditorptr",
                Sub(f)
                    ' An empty station code with some text, so that only the missing code can stop
                    ' the save.
                    Station.SetText(f, "txtStationWmocode", "", "txtReport", "text")
                    Station.Click(f, "btnSave")
                    Assert.Contains(Station.Msg("_0544"), catcher.Texts)
                End Sub)
        End Using
        ' Runs after the form has closed, confirming that the rejected text was not stored.
        Assert.Equal(0, S.Db.Execute("SELECT * FROM tblMiscellaneous WHERE MiscellaneousContent = 'text'").Rows.Count)
    End Sub
End Class
