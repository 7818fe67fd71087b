''' <summary>Local routine (frmLocalRoutine, modal) from the main window: the report on screen.</summary>
<Collection("Reports")>
Public Class LocalRoutineTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    ''' <summary>
    ''' Generates a local routine report from fixed values and compares the whole text shown on
    ''' screen.
    ''' </summary>
    <Fact>
    Public Sub GenerateShowsTheReport()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Modal(Sub() Station.Invoke(main, "mnuSubLocalRutine_Click", Nothing, EventArgs.Empty), "frmLocalRoutine",
                Sub(f)
                    CType(Station.Part(f, "radioMetar"), RadioButton).Checked = True
                    ' Today at 06:30 becomes the "0630Z" part of the report, which follows the day
                    ' taken from Now.
                    CType(Station.Part(f, "dtpObsTime"), DateTimePicker).Value = Today.AddHours(6).AddMinutes(30)
                    Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed_mps", "5", "txtVisPrevailingView", "8000",
                                    "txtAirTemp", "15.2", "txtDewPoint", "5.0", "txtQNH", "1015", "txtQFE", "885")
                    Station.Click(f, "btnReport")
                    Dim text As String = CType(Station.Part(f, "txtResult"), TextBox).Text
                    ' Traced: 8000 m → VIS 8KM, 15.2 → T15, 5.0 → DP05 and QFE 885 → 0885HPA.
                    ' TrimEnd ignores any trailing whitespace.
                    Assert.Equal("MET REPORT MASA " & Format(Now, "dd") & "0630Z WIND 270/5MPS  VIS 8KM SKC T15 DP05 QNH 1015HPA  QFE 0885HPA", text.TrimEnd())
                End Sub)
        End Using
    End Sub
End Class
