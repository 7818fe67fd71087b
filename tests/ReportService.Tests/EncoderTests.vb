''' <summary>
''' The encoders the report jobs use (BUFR, SYNOP text), on their own: values that go in come
''' back out of a standard decoder, and bad input takes the encoder's own error paths.
''' </summary>
Public Class EncoderTests

    <Fact>
    Public Sub Synop_Bufr_DecodesToTheValuesSet()
        Dim b As New MDL_BUFR_CODES.CLS_SYNOP_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.WMO_block_number_307080_301090_301004_001001, 40, 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.WMO_station_number_307080_301090_301004_001002, 754, 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Station_or_site_name_307080_301090_301004_001015, "TEHRAN", 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Hour_307080_301090_301012_004004, 6, 1, True)
        ' The temperature goes in as the string "294.65" and is expected back as exactly "294.65",
        ' so the encoder keeps both digits after the point.
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101, "294.65", 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Pressure___at_station_level___307080_302031_302001_010004, 88120, 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Wind_speed_307080_302043_302042_011002, 99999, 1, True)

        ' The whole report, heading included, is handed to the decoder; every expected key is an
        ' ecCodes element name, compared as text.
        Dim d = Bufr.Decode(b.ToFullReport("OIII", True))
        Assert.Equal("40", Bufr.Value(d, "blockNumber"))
        Assert.Equal("754", Bufr.Value(d, "stationNumber"))
        Assert.Equal("TEHRAN", Bufr.Value(d, "stationOrSiteName"))
        Assert.Equal("6", Bufr.Value(d, "hour"))
        Assert.Equal("294.65", Bufr.Value(d, "airTemperature"))
        Assert.Equal("88120", Bufr.Value(d, "nonCoordinatePressure"))
        ' the missing-value marker goes out as missing
        Assert.Equal("null", Bufr.Value(d, "windSpeed"))
    End Sub

    <Fact>
    Public Sub TextWithoutDigits_GoesOutAsMissing_AndLengthPrefixCountsTheMessage()
        Dim b As New MDL_BUFR_CODES.CLS_SYNOP_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        ' "N/A" has no digit to encode, so the element is expected to decode as null rather than
        ' make the encoder fail.
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101, "N/A", 1, True)
        Dim full As Byte() = b.ToFullReport("OIII", False)
        Assert.Equal("null", Bufr.Value(Bufr.Decode(full), "airTemperature"))
        ' The first ten ASCII bytes are an eight-digit count of the bytes that follow, then "00".
        ' For example, a 210-byte report would start "00000200" & "00".
        Assert.Equal(Format(full.Length - 10, "00000000") & "00", Text.Encoding.ASCII.GetString(full, 0, 10))
    End Sub

    <Fact>
    Public Sub EveryMessage_CarriesTheCurrentYear()
        Dim e4 = MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4
        ' None of these encoders has any parameter set, so the year has to come from the encoder
        ' itself, not from a value the caller gave.
        For Each message As Byte() In {New MDL_BUFR_CODES.CLS_SYNOP_BUFR(e4).ToBinary(), New MDL_BUFR_CODES.CLS_METAR_BUFR(e4).ToBinary(),
                                       New MDL_BUFR_CODES.CLS_CLIMAT_BUFR(e4).ToBinary(), New MDL_BUFR_CODES.CLS_BUOY_BUFR(e4).ToBinary()}
            Dim file As String = Path.GetTempFileName()
            IO.File.WriteAllBytes(file, message)
            ' bufr_get prints the single key; output is read before WaitForExit, and Trim drops
            ' the trailing newline before the compare.
            Dim p As Process = Process.Start(New ProcessStartInfo("bufr_get", "-p typicalYear " & file) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.Equal(CStr(Now.Year), p.StandardOutput.ReadToEnd().Trim)
            p.WaitForExit()
            IO.File.Delete(file)
        Next
    End Sub

    <Fact>
    Public Sub UnknownSequence_Throws()
        ' ThrowsAny passes for any exception type, so the test only requires that creating this
        ' F=3 descriptor fails, not how it fails.
        Assert.ThrowsAny(Of Exception)(Function() MDL_BUFR_CODES.CLS_BUFR_CODEC.Create_Descriptor(3, 99, 999))
    End Sub

    <Fact>
    Public Sub Synop_BufrHeading_KeepsHourAndMinuteZero()
        Dim b As New MDL_BUFR_CODES.CLS_SYNOP_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Day_307080_301090_301011_004003, 5, 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Hour_307080_301090_301012_004004, 0, 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Minute_307080_301090_301012_004005, 0, 1, True)
        ' The CRLF on both sides makes the match a whole heading line. Day 5, hour 0 and minute 0
        ' must come out as "050000", with each zero kept as two digits.
        Assert.Contains(vbCrLf & "ISMD40 OIII 050000" & vbCrLf, Text.Encoding.ASCII.GetString(b.ToFullReport("OIII", True)))
    End Sub

    <Fact>
    Public Sub CoastalSynop_BufrHeading_KeepsHourAndMinuteZero()
        ' The coastal encoder's parameters sit under the 307079 sequence rather than 307080, but
        ' the same heading is expected.
        Dim b As New MDL_BUFR_CODES.CLS_SYNOP_COASTAL_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_COASTAL_BUFR.Parameters.Day_307079_301090_301011_004003, 5, 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_COASTAL_BUFR.Parameters.Hour_307079_301090_301012_004004, 0, 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_COASTAL_BUFR.Parameters.Minute_307079_301090_301012_004005, 0, 1, True)
        Assert.Contains(vbCrLf & "ISMD40 OIII 050000" & vbCrLf, Text.Encoding.ASCII.GetString(b.ToFullReport("OIII", True)))
    End Sub

    <Fact>
    Public Sub TafAndCoastalSynop_Edition4_CarryTheCurrentYear()
        Dim e4 = MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4
        ' Same typicalYear check as EveryMessage_CarriesTheCurrentYear, for the two encoders that
        ' test leaves out.
        For Each message As Byte() In {New MDL_BUFR_CODES.CLS_TAF_BUFR(e4).ToBinary(), New MDL_BUFR_CODES.CLS_SYNOP_COASTAL_BUFR(e4).ToBinary()}
            Dim file As String = Path.GetTempFileName()
            IO.File.WriteAllBytes(file, message)
            Dim p As Process = Process.Start(New ProcessStartInfo("bufr_get", "-p typicalYear " & file) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.Equal(CStr(Now.Year), p.StandardOutput.ReadToEnd().Trim)
            p.WaitForExit()
            IO.File.Delete(file)
        Next
    End Sub

    <Fact>
    Public Sub Synop_Bufr_ValueSetThreeTimes_KeepsTheFirst()
        Dim b As New MDL_BUFR_CODES.CLS_SYNOP_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        ' The same parameter is set three times with the same trailing arguments; the decoded hour
        ' of 6 shows the later calls do not overwrite it.
        For Each hour As Integer In {6, 7, 8}
            b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Hour_307080_301090_301012_004004, hour, 1, True)
        Next
        Assert.Equal("6", Bufr.Value(Bufr.Decode(b.ToBinary()), "hour"))
    End Sub

    <Fact>
    Public Sub TwoSubsets_DelayedReplication_RepeatsEachSubsetsOwnCount()
        Dim b As New MDL_BUFR_CODES.CLS_BUFR_CODEC(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        ' The bare codec is used here rather than a report class, so the master table version and
        ' subset count are set by hand.
        b.Section_1.Version_Number_Of_Master_Table = 16
        b.Section_3.Number_Of_Data_Subsets = 2
        ' These are BUFR F-X-Y descriptors: 1-01-000 delays replication of the next descriptor,
        ' 0-31-001 carries each subset's replication factor, and 0-12-101 is the temperature being
        ' repeated.
        For Each d As Integer() In {New Integer() {1, 1, 0}, New Integer() {0, 31, 1}, New Integer() {0, 12, 101}}
            b.Descriptors.Add(MDL_BUFR_CODES.CLS_BUFR_CODEC.Create_Descriptor(d(0), d(1), d(2)))
        Next
        ' one temperature in subset 1, two in subset 2 (values at (subset - 1) * count + repeat)
        b.Descriptors(1).Value(1) = 1 : b.Descriptors(1).Value(2) = 2
        ' Using the indexing above with a count of 2, subset 1 reads slot 1 and stops there,
        ' because its factor is 1; subset 2 reads slots 3 and 4. Slot 2 is never set and must not
        ' show up.
        b.Descriptors(2).Value(1) = 280 : b.Descriptors(2).Value(3) = 281 : b.Descriptors(2).Value(4) = 282
        ' The sequence comparison is order-sensitive, so subset 1's value has to come out before
        ' subset 2's.
        Assert.Equal({"280", "281", "282"}, Bufr.Decode(b.ToBinary()).Where(Function(k) k.Key = "airTemperature").Select(Function(k) k.Value))
    End Sub

    <Fact>
    Public Sub Edition3Section1_WithLocalData_ReadsItsFields()
        Dim e3 = MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_3
        Dim s As New MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Section_1(e3)
        s.Month = 5
        s.Day = 14
        ' two octets of local data after the 18 of the section
        Dim parsed As New MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Section_1(s.ToBinary().Concat({CByte(7), CByte(9)}).ToArray(), e3)
        Assert.Equal(5, parsed.Month)
        Assert.Equal(14, parsed.Day)
    End Sub

    <Fact>
    Public Sub Synop_Bufr_StationNameLongerThanItsField_IsCut()
        Dim b As New MDL_BUFR_CODES.CLS_SYNOP_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
        ' The name is 28 characters and the expected value keeps its first 20. Checking the hour
        ' afterwards shows the cut did not move the elements that follow.
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Station_or_site_name_307080_301090_301004_001015, "TEHRAN MEHRABAD INTL AIRPORT", 1, True)
        b.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Hour_307080_301090_301012_004004, 6, 1, True)
        Dim d = Bufr.Decode(b.ToBinary())
        Assert.Equal("TEHRAN MEHRABAD INTL", Bufr.Value(d, "stationOrSiteName"))
        Assert.Equal("6", Bufr.Value(d, "hour"))
    End Sub

    ''' <summary>The service's SYNOP text encoder, filled as the SYNOP job fills it.</summary>
    Private Shared Function NewSynop(ByVal time As String) As cSYNOP_IR
        Dim syn As New cSYNOP_IR
        ' Sets the shared field mysyn in the service's module to this encoder, as the SYNOP job
        ' leaves it. Because the field is shared, every test in the process sees whichever encoder
        ' was stored last.
        GetType(cSYNOP_IR).Assembly.GetType("WindowsService1.MDL_Assign").GetField("mysyn").SetValue(Nothing, syn)
        syn.SetParameter(cSYNOP_IR.SynopParameters.Day, 15)
        syn.SetParameter(cSYNOP_IR.SynopParameters.Time, time)
        syn.SetParameter(cSYNOP_IR.SynopParameters.StationCode, "40754")
        syn.SetParameter(cSYNOP_IR.SynopParameters.WindSpeedUnit_iw, "1")
        Return syn
    End Function

    <Fact>
    Public Sub Synop_Heading_CarriesTheDayAndTermSet_WhateverTheClockHour()
        ' The time is set to "12" whatever the clock says. Day 15, term 12 and the wind unit "1"
        ' join into "15121", followed by the station code.
        Assert.StartsWith("AAXX 15121 40754 ", NewSynop("12").GenerateReport())
    End Sub

    <Fact>
    Public Sub Synop_MainHourWithoutPrecipitation_HeadingSaysGroup6LeftOut()
        ' At the main hour "06" with no precipitation set, the group after the station number must
        ' start with 4. That leading digit is what the test name ties to group 6 being left out.
        Dim groups() As String = NewSynop("06").GenerateReport().Split(" "c)
        Assert.Equal("40754", groups(2))
        Assert.StartsWith("4", groups(3))
    End Sub

End Class
