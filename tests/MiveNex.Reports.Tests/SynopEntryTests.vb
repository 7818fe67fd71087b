''' <summary>frmSynop's entry checks, cloud lists and snow help, through the form's own handlers.</summary>
<Collection("Reports")>
Public Class SynopEntryTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmSynop through frmMain's tsSynop_Click and hands the body the catcher, so it can
    ''' check the messages shown; both the form and the main window are disposed afterwards.
    ''' </summary>
    Private Shared Sub OnSynop(ByVal body As Action(Of Form, MsgBoxCatcher))
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.OnForm(main, "tsSynop_Click", "frmSynopptr", Sub(f) body(f, catcher))
        End Using
    End Sub

    <Fact>
    Public Sub LeavingADewPointAboveTheAirTemperatureShowsTheMessage()
        OnSynop(Sub(f, catcher)
                    Station.SetText(f, "txtAirTemperature", "15.2", "txtDewPoint", "17.0")
                    ' OnLeave is protected, so it is called through reflection to raise Leave
                    ' without real focus; DoEvents then lets queued work run.
                    Station.Invoke(Station.Part(f, "txtDewPoint"), "OnLeave", EventArgs.Empty)
                    Application.DoEvents()
                    Assert.Contains(Station.Msg("_0557"), catcher.Texts)
                End Sub)
    End Sub

    <Fact>
    Public Sub CloudLayerPickedInSectionThreeShowsInTheSynop()
        OnSynop(Sub(f, catcher)
                    Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0")
                    ' Choosing a layer for cloud amount 3 must unlock layer 1's type and height
                    ' boxes, which the next assertion checks before they are filled.
                    CType(Station.Part(f, "comboCloudAmount"), ComboBox).SelectedItem = "3"
                    CType(Station.Part(f, "combo_CL1"), ComboBox).SelectedItem = "3"
                    Dim type As ComboBox = CType(Station.Part(f, "comboCL1"), ComboBox)
                    Dim height As TextBox = CType(Station.Part(f, "txtCLh1"), TextBox)
                    Assert.True(type.Enabled AndAlso height.Enabled, "layer 1 type and height stay locked")
                    type.SelectedItem = "SC5"
                    height.Text = "600"
                    Station.Click(f, "btnSynop")
                    ' Section 3: 3 oktas of stratocumulus (C 6) at 600 m (hshs 20).
                    Assert.Contains(" 83620 ", CType(Station.Part(f, "txtSynop"), TextBox).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub DrizzleWithAVisibilityOutsideItsRangeMakesNoSynop()
        OnSynop(Sub(f, catcher)
                    ' txtSynop is emptied first, so the final check cannot pass on text left by an
                    ' earlier generation.
                    Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0",
                                    "txtHorizontalVisibility", "200", "txtPresentWeather", "50", "txtSynop", "")
                    Station.Click(f, "btnSynop")
                    ' Drizzle (50) with 200 in the visibility box is refused with message _0557's
                    ' neighbour _0098, and no SYNOP text is produced.
                    Assert.Contains(Station.Msg("_0098"), catcher.Texts)
                    Assert.Equal("", CType(Station.Part(f, "txtSynop"), TextBox).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub TheClockPicksTheNearestSynopticHour()
        OnSynop(Sub(f, catcher)
                    ' Timer1 is stopped so the form's clock does not overwrite the time set in the
                    ' picker.
                    CType(Station.Part(f, "Timer1"), Timer).Stop()
                    ' 05:00 gives term 06.
                    CType(Station.Part(f, "DateTimePicker2"), DateTimePicker).Value = Today.AddHours(5)
                    Assert.Equal("06", CType(Station.Part(f, "comboTime"), ComboBox).Text)
                    ' from 21:32 on, as FillSynopText, the coming 00 report
                    CType(Station.Part(f, "DateTimePicker2"), DateTimePicker).Value = Today.AddHours(22)
                    ' 22:00 gives term 00.
                    Assert.Equal("00", CType(Station.Part(f, "comboTime"), ComboBox).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub FreshSnowButtonOpensTheSnowHelp()
        OnSynop(Sub(f, catcher)
                    ' The 06 report, after a snow ground state is picked.
                    CType(Station.Part(f, "Timer1"), Timer).Stop()
                    CType(Station.Part(f, "comboTime"), ComboBox).SelectedItem = "06"
                    ' The button is enabled directly instead of through the ground-state choice.
                    CType(Station.Part(f, "btnSnowFresh"), Button).Enabled = True
                    Dim opened As Boolean = False
                    ' Modal first looks for a mdlConfig field named frmBarf and otherwise for an
                    ' open form with that name; if none appears, opened stays False.
                    Station.Modal(Sub() Station.Click(f, "btnSnowFresh"), "frmBarf", Sub(help) opened = help.Visible)
                    Assert.True(opened, "no snow help")
                End Sub)
    End Sub
End Class
