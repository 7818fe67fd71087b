''' <summary>The SYNOP encoder's rules (cSYNOP_IR) and the SYNOP form's own check before it generates.</summary>
<Collection("Reports")>
Public Class EncoderRuleTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    ''' <summary>
    ''' Builds an encoder for day 15, hour 09, station 40754 and wind unit 1. Before any parameter
    ''' is set, it puts the encoder into the mysyn field of MDL_Assign through Station.SetField.
    ''' </summary>
    Private Shared Function NewSynop() As cSYNOP_IR
        Dim syn As New cSYNOP_IR
        Station.SetField("MDL_Assign", "mysyn", syn)
        syn.SetParameter(cSYNOP_IR.SynopParameters.Day, 15)
        syn.SetParameter(cSYNOP_IR.SynopParameters.Time, "09")
        syn.SetParameter(cSYNOP_IR.SynopParameters.StationCode, "40754")
        syn.SetParameter(cSYNOP_IR.SynopParameters.WindSpeedUnit_iw, "1")
        Return syn
    End Function

    <Fact>
    Public Sub OutOfRangeValueIsLeftOutAndStrongWindGoesToGroup00fff()
        Dim syn As cSYNOP_IR = NewSynop()
        ' 75 lies outside the -50 to 50 range given here, so the temperature group comes out as
        ' 1////. The dew point -3.4 is written as sign 1 and then 034, which gives 21034.
        syn.SetParameter(cSYNOP_IR.SynopParameters.AirTemperature, "75", -50, 50)
        syn.SetParameter(cSYNOP_IR.SynopParameters.DewPoint, "-3.4", -50, 50)
        syn.SetParameter(cSYNOP_IR.SynopParameters.WindDirection, "0")
        syn.SetParameter(cSYNOP_IR.SynopParameters.WindSpeed, "120")
        Dim groups() As String = syn.GenerateReport().Split(" "c)
        Assert.Contains("1////", groups)
        Assert.Contains("21034", groups)
        ' A speed over 99 is written as ff 99 and 00fff; a speed with direction 00 gets 36.
        Assert.Contains("00120", groups)
        ' Substring(1) ignores the group's first character, so only dd 36 and ff 99 are fixed, and
        ' exactly one such group may exist.
        Assert.Single(groups.Where(Function(g) g.Length = 5 AndAlso g.Substring(1) = "3699"))
    End Sub

    <Fact>
    Public Sub DewPointAboveTemperatureIsAQcError()
        Dim syn As cSYNOP_IR = NewSynop()
        syn.SetParameter(cSYNOP_IR.SynopParameters.AirTemperature, "10.0", -50, 50)
        syn.SetParameter(cSYNOP_IR.SynopParameters.DewPoint, "12.0", -50, 50)
        ' QC_Check must return text naming the temperature error when the dew point (12.0) is
        ' above the air temperature (10.0).
        Assert.Contains("Error in temperature values", syn.QC_Check(True, False))
    End Sub

    ''' <summary>
    ''' Typing 35.0 against 5.0 twelve hours earlier is a 30-degree jump. The form must show message
    ''' _0555 and leave txtSynop empty; it was emptied beforehand, so an empty box means nothing was
    ''' written.
    ''' </summary>
    <Fact>
    Public Sub SynopFormRefusesATemperatureFarFromTwelveHoursAgo()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Invoke(main, "tsSynop_Click", Nothing, EventArgs.Empty)
            Dim f As Form = CType(Station.ProgramType("mdlConfig").GetField("frmSynopptr").GetValue(Nothing), Form)
            Try
                Station.SetText(f, "txtAirTemperature", "35.0", "txtTemp12h", "5.0", "txtSynop", "")
                Station.Click(f, "btnSynop")
                Assert.Contains(Station.Msg("_0555"), catcher.Texts)
                Assert.Equal("", CType(Station.Part(f, "txtSynop"), TextBox).Text)
            Finally
                ' The form is opened without a modal loop and read from mdlConfig.frmSynopptr, so
                ' the test closes and disposes it itself.
                f.Close()
                f.Dispose()
            End Try
        End Using
    End Sub
End Class
