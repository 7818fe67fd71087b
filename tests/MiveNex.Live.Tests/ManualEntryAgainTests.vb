''' <summary>Manual data entry (frmEnterData) of a reading whose time is already stored.</summary>
<Collection("Live")>
Public Class ManualEntryAgainTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    <Fact>
    Public Sub TheSameReadingSavedAgainUpdatesItsOneRow()
        ' There is one sensor, and both result tables are emptied, so the Single() calls below see
        ' only rows this test writes.
        S.Sensors("Temp|1|0|30")
        S.Db.Execute("DELETE FROM tblFRC")
        S.Db.Execute("DELETE FROM tblSamplings")
        Using f As New frmEnterData, msg As New MsgBoxCatcher
            f.Show()
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            CType(Station.Part(f, "DateTimePicker"), DateTimePicker).Value = New Date(2015, 12, 15, 6, 0, 0)
            ' Saves 12.5 and then 13 for the same 06:00 time; the second save must update the
            ' first row, so each table ends with a single row holding 13.
            For Each v In {"12.5", "13"}
                grid.Rows(0).Cells("SenValue").Value = v
                Station.Invoke(f, "Button2_Click", Nothing, EventArgs.Empty)
            Next
            Assert.Equal({Station.Msg("_0173"), Station.Msg("_0173")}, msg.Texts)
            For Each t In {"tblFRC", "tblSamplings"}
                Assert.Equal(13.0, CDbl(S.Db.Execute("SELECT Value FROM " & t).Rows.Cast(Of DataRow).Single()("Value")))
            Next
        End Using
    End Sub
End Class
