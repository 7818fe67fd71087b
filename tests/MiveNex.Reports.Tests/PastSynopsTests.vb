''' <summary>Adding and then editing a past SYNOP of a day (frmEditSomeSynops) from the main window.</summary>
<Collection("Reports")>
Public Class PastSynopsTests
    ''' <summary>
    ''' Shared Station from the "Reports" collection, used for database queries and for the
    ''' program's log text in failure messages.
    ''' </summary>
    Private ReadOnly S As Station

    ''' <summary>
    ''' Unlike the other report tests, this constructor does not call Clear, so the queries below
    ''' filter on this test's own dt.
    ''' </summary>
    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    ''' <summary>
    ''' Ticks the row's selected cell and writes the new text into its Synop cell before pressing
    ''' btnSaveChanges, so the save handler finds both already in the grid.
    ''' </summary>
    Private Shared Sub Apply(ByVal f As Form, ByVal row As Integer, ByVal text As String)
        Dim grid As DataGridView = CType(Station.Part(f, "DataGridViewSynops"), DataGridView)
        grid.Rows(row).Cells("selected").Value = True
        grid.Rows(row).Cells("Synop").Value = text
        Station.Click(f, "btnSaveChanges")
    End Sub

    <Fact>
    Public Sub AddThenEditASynopOfYesterday()
        Dim day As Date = Now.AddDays(-1)
        ' dt is yesterday as yyyyMMdd followed by 0630, the form in which the stored row's dt is
        ' matched.
        Dim dt As String = Format(day, "yyyyMMdd") & "0630"
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Invoke(main, "mnuSubEditSynop_Click", Nothing, EventArgs.Empty)
            ' The menu handler opens the form without blocking, so it is looked up by name among
            ' the open forms; First throws if it never opened.
            Dim f As Form = Application.OpenForms.Cast(Of Form).First(Function(x) x.Name = "frmEditSomeSynops")
            Try
                CType(Station.Part(f, "DateTimePicker1"), DateTimePicker).Value = day
                Station.Click(f, "Button1")
                Dim grid As DataGridView = CType(Station.Part(f, "DataGridViewSynops"), DataGridView)
                ' Row 2 must hold the 06 bulletin, with a header built from the fixture's SM codes
                ' (IR, 40) and OIII, followed by the day and 0600.
                Assert.StartsWith("ZCZC" & vbCrLf & "SMIR40 OIII " & Format(day, "dd") & "0600", grid.Rows(2).Cells("Synop").Value.ToString)

                Apply(f, 2, "AAXX " & Format(day, "dd") & "061 40754 32970 72705 10152=")
                Dim t As DataTable = S.Db.Execute("SELECT * FROM tblReports WHERE ReportTypeName = 'SYNOP' AND dt = '" & dt & "'")
                Assert.True(t.Rows.Count = 1, String.Join("|", catcher.Texts) & S.Logs())
                Assert.True(CBool(t.Rows(0)("SentToSwitch")))
                Assert.Contains(Station.Msg("_0176"), catcher.Texts)

                ' Reloading the grid shows the stored ReportID: 40754, then 01, then dt.
                Station.Click(f, "Button1")
                Assert.Equal("4075401" & dt, grid.Rows(2).Cells("ReportID").Value.ToString)
                Apply(f, 2, "AAXX " & Format(day, "dd") & "061 40754 32970 72705 10160=")
                t = S.Db.Execute("SELECT * FROM tblReports WHERE ReportTypeName = 'SYNOP' AND dt = '" & dt & "'")
                ' Saving the same row again replaces the stored report rather than adding a second
                ' one.
                Assert.Equal(1, t.Rows.Count)
                Assert.EndsWith("10160=", t.Rows(0)("ReportContent").ToString)
            Finally
                ' Closed even when an assertion fails, so a later lookup by name cannot find this
                ' stale form.
                f.Close()
            End Try
        End Using
    End Sub
End Class
