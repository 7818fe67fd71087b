''' <summary>The yearly report's evaporation column (frmYearlyReport).</summary>
<Collection("statistics")>
Public Class YearlyEvaporationTests
    Private ReadOnly S As Station

    Public Sub New(ByVal station As Station)
        S = station
    End Sub

    <Fact>
    Public Sub YearlyReportShowsEachMonthsEvaporation()
        Dim f As frmYearlyReport = Open(Of frmYearlyReport)()
        Ctl(Of ComboBox)(f, "cmbYear").SelectedItem = "2026"
        Raise(f, "btnReport_Click")
        Dim x() As String = Excel()
        ' Column K, rows 4 + month: November's two days and December's one.
        Assert.Equal({"6", "1"}, {Row(x, 15)(10), Row(x, 16)(10)})
        f.Close()
    End Sub
End Class
