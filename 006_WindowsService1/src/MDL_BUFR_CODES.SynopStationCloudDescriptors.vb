' Wraps the binary encoding of a synop message in a length-prefixed ASCII envelope, and exposes
' each descriptor node of that message's template tree as a typed property. Every property walks
' the shared _bufr structure through a chain of four-number indexers, starting at sequence 3 07
' 080 and ending at an element descriptor. Reading or assigning a property therefore reaches into
' that one tree rather than into a separate field. ToFullReport reads the day, hour and minute
' properties at call time to build its heading line, then appends the bytes returned by ToBinary.
' When the same descriptor occurs more than once in one sequence, the fourth indexer argument
' picks the occurrence, which matches the i, ii and iii suffixes in the names.
Partial Public Module MDL_BUFR_CODES


    Partial Public Class CLS_SYNOP_BUFR

        ''' <summary>
        ''' Builds the text envelope in this order: a ten-character length field, CRLF, a four-digit
        ''' sequence number, CRLF, a heading with the bulletin prefix, station code and
        ''' day-hour-minute, CRLF, the ToBinary bytes, CRLF and a fixed trailer. The middle parts
        ''' are appended first. The leading CRLF and the length field are inserted at the front
        ''' last, because the length can only be counted once everything after it is in the list.
        ''' STATION_CODE is written exactly as given, with no padding or length check.
        ''' </summary>
        Public Function ToFullReport(STATION_CODE As String, MAIN_SYNOP_REPORT As Boolean, Optional INDEX As Integer = 1) As Byte()
            ' Each text piece is ASCII-encoded, so every character adds exactly one byte to the
            ' count later written into the length field.
            Dim RET As New List(Of Byte)
            ' INDEX is formatted to at least four digits, so 7 gives "0007". "0000" is a minimum
            ' width, so a value above 9999 produces more than four digits and lengthens the line.
            RET.AddRange(System.Text.Encoding.ASCII.GetBytes(Format$(INDEX, "0000")))
            RET.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            With RET
                ' _CODE has no declared type, so it is an Object holding the string that IIf
                ' returns; the &= steps below extend it as a string.
                Dim _CODE
                ' The bulletin prefix is chosen by MAIN_SYNOP_REPORT. Both choices are seven
                ' characters including the trailing space, so the heading length depends only on
                ' the station code and the time digits.
                _CODE = IIf(MAIN_SYNOP_REPORT, "ISMD40 ", "ISID41 ")
                ' A single space separates the station code from the six-digit time group.
                _CODE &= STATION_CODE & " "
                ' Day is clamped to at least 1, so a value of 0 or below prints as "01", while
                ' hour and minute below are clamped only at 0. For example, day 5, hour 12 and
                ' minute 0 give "051200".
                _CODE &= Format(Math.Max(1, Day_307080_301090_301011_004003.Value(1)), "00")
                ' Hour is clamped at 0; a negative value prints as "00".
                _CODE &= Format(Math.Max(0, Hour_307080_301090_301012_004004.Value(1)), "00")
                _CODE &= Format(Math.Max(0, Minute_307080_301090_301012_004005.Value(1)), "00")
                ' The heading is appended as one block. It has no line break of its own; the CRLF
                ' after it is added outside the With block.
                .AddRange(System.Text.Encoding.ASCII.GetBytes(_CODE))
            End With
            RET.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' The binary encoding goes in unchanged between two CRLFs. Its size counts fully
            ' toward the length field computed below.
            RET.AddRange(ToBinary())
            RET.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' Fixed trailer of one space followed by ten zeros, 11 bytes in all, appended after
            ' the last CRLF.
            RET.AddRange(System.Text.Encoding.ASCII.GetBytes(" 0000000000"))
            ' This CRLF must be inserted before the length is taken on the next line, so that it
            ' is included in the count and ends up between the length field and the sequence
            ' number.
            RET.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' The length counts every byte after this field. For example, with INDEX 1, a
            ' four-character station code and 100 bytes from ToBinary, the count is
            ' 2+4+2+18+2+100+2+11 = 141, so the prefix is "0000014100". The digit format is a
            ' minimum width, so counts above eight digits make the field longer.
            RET.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(Format$(RET.Count, "00000000") & "00"))
            ' A new array is built on each call, so results from calls with different INDEX values
            ' do not share storage.
            Return RET.ToArray
        End Function

        ''' <summary>
        ''' The getter follows 3 07 080, then 3 01 090, then 3 01 004, then element 0 01 001, with
        ''' each indexer call choosing one child by F, X, Y and occurrence number; the setter
        ''' replaces that same child in its parent. The digits in each accessor's name list the same
        ''' path as its indexer arguments, so when adding or changing an accessor, keep the two in
        ''' step.
        ''' </summary>
        Public Property WMO_block_number_307080_301090_301004_001001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Sibling of the block number inside the same 3 01 004 node; only the Y argument differs,
        ''' 2 instead of 1.
        ''' </summary>
        Public Property WMO_station_number_307080_301090_301004_001002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Also in 3 01 004, selected by Y 15 with occurrence 1.
        ''' </summary>
        Public Property Station_or_site_name_307080_301090_301004_001015() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 15, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 15, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Last of the identifier elements in 3 01 004. Its X value is 2, so it is addressed as 0
        ''' 02 001 rather than 0 01 xxx.
        ''' </summary>
        Public Property Type_of_station_307080_301090_301004_002001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 2, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 2, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The parent switches to 3 01 011 under 3 01 090. Year and month are held here, but
        ''' ToFullReport's heading does not read them; only the day from this group is used.
        ''' </summary>
        Public Property Year_307080_301090_301011_004001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 1, 1) = value
            End Set
        End Property

        Public Property Month_307080_301090_301011_004002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' ToFullReport reads this node through Value(1) for the heading's day field, so its value
        ''' at call time shapes the heading.
        ''' </summary>
        Public Property Day_307080_301090_301011_004003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 3, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 3, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Hour and minute sit in 3 01 012, a different parent from the day in 3 01 011. Both are
        ''' read by ToFullReport's heading and clamped at 0.
        ''' </summary>
        Public Property Hour_307080_301090_301012_004004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 12, 1)(0, 4, 4, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 12, 1)(0, 4, 4, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Minute is the last two digits of the heading's time group.
        ''' </summary>
        Public Property Minute_307080_301090_301012_004005() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 12, 1)(0, 4, 5, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 12, 1)(0, 4, 5, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Latitude and longitude share parent 3 01 021 and differ only in the X argument, 5 versus
        ''' 6.
        ''' </summary>
        Public Property Latitude___high_accuracy___307080_301090_301021_005001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 21, 1)(0, 5, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 21, 1)(0, 5, 1, 1) = value
            End Set
        End Property

        Public Property Longitude___high_accuracy___307080_301090_301021_006001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 21, 1)(0, 6, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(3, 1, 21, 1)(0, 6, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' This chain has three levels instead of four, because the element sits directly in 3 01
        ''' 090 rather than in a nested sequence.
        ''' </summary>
        Public Property Height_of_station_ground_above_mean_sea_level_307080_301090_007030() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(0, 7, 30, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(0, 7, 30, 1) = value
            End Set
        End Property

        Public Property Height_of_barometer_above_mean_sea_level_307080_301090_007031() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 1, 90, 1)(0, 7, 31, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 1, 90, 1)(0, 7, 31, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Starts the pressure branch, 3 02 031 then 3 02 001 inside 3 07 080. This branch shares
        ''' no nodes with the 3 01 090 accessors above.
        ''' </summary>
        Public Property Pressure___at_station_level___307080_302031_302001_010004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 31, 1)(3, 2, 1, 1)(0, 10, 4, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 31, 1)(3, 2, 1, 1)(0, 10, 4, 1) = value
            End Set
        End Property

        Public Property Pressure_reduced_to_mean_sea_level_307080_302031_302001_010051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 31, 1)(3, 2, 1, 1)(0, 10, 51, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 31, 1)(3, 2, 1, 1)(0, 10, 51, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Same parent as the station and sea-level pressures; only the Y argument, 61, tells it
        ''' apart.
        ''' </summary>
        Public Property _3_hour_pressure_change_307080_302031_302001_010061() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 31, 1)(3, 2, 1, 1)(0, 10, 61, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 31, 1)(3, 2, 1, 1)(0, 10, 61, 1) = value
            End Set
        End Property

        Public Property Characteristic_of_pressure_tendency_307080_302031_302001_010063() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 31, 1)(3, 2, 1, 1)(0, 10, 63, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 31, 1)(3, 2, 1, 1)(0, 10, 63, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Sits directly under 3 02 031, after the nested 3 02 001 group, so its chain has three
        ''' levels.
        ''' </summary>
        Public Property _24_hour_pressure_change_307080_302031_010062() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 31, 1)(0, 10, 62, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 31, 1)(0, 10, 62, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Also directly in 3 02 031. Its X value is 7, so it is reached as 0 07 004 beside the 0
        ''' 10 xxx elements.
        ''' </summary>
        Public Property Pressure___standard_level___307080_302031_007004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 31, 1)(0, 7, 4, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 31, 1)(0, 7, 4, 1) = value
            End Set
        End Property

        Public Property Geopotential_height_of_the_standard_level_307080_302031_010009() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 31, 1)(0, 10, 9, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 31, 1)(0, 10, 9, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Element 0 07 032 appears in four places: inside 3 02 032, 3 02 033 and 3 02 034, and
        ''' directly in 3 02 035. The accessors tell them apart only by parent path, each using
        ''' occurrence 1, so changing just the last indexer would address the wrong sensor height.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307080_302035_302032_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 32, 1)(0, 7, 32, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 32, 1)(0, 7, 32, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Temperature, dew point and humidity share the 3 02 035, 3 02 032 path with the sensor
        ''' height above.
        ''' </summary>
        Public Property Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 32, 1)(0, 12, 101, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 32, 1)(0, 12, 101, 1) = value
            End Set
        End Property

        Public Property Dew_point_temperature___scale_2___307080_302035_302032_012103() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 32, 1)(0, 12, 103, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 32, 1)(0, 12, 103, 1) = value
            End Set
        End Property

        Public Property Relative_humidity_307080_302035_302032_013003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 32, 1)(0, 13, 3, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 32, 1)(0, 13, 3, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The visibility group, 3 02 033, has its own 0 07 032 node, separate from the temperature
        ''' group's.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___for_visibility_measurement___307080_302035_302033_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 33, 1)(0, 7, 32, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 33, 1)(0, 7, 32, 1) = value
            End Set
        End Property

        Public Property Horizontal_visibility_307080_302035_302033_020001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 33, 1)(0, 20, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 33, 1)(0, 20, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The precipitation group, 3 02 034, pairs a third 0 07 032 node with the 24-hour total
        ''' below.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302035_302034_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 34, 1)(0, 7, 32, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 34, 1)(0, 7, 32, 1) = value
            End Set
        End Property

        Public Property Total_precipitation_past_24_hours_307080_302035_302034_013023() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 34, 1)(0, 13, 23, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 34, 1)(0, 13, 23, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' This 0 07 032 sits directly in 3 02 035 after the three sensor groups, so it is reached
        ''' with three indexers instead of four.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302035_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(0, 7, 32, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(0, 7, 32, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens the 3 02 004 cloud group under 3 02 035; every accessor down to the three cloud
        ''' types shares this four-level path.
        ''' </summary>
        Public Property Cloud_cover___total_in_percent___307080_302035_302004_020010() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 10, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 10, 1) = value
            End Set
        End Property

        Public Property Vertical_significance_307080_302035_302004_008002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 8, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 8, 2, 1) = value
            End Set
        End Property

        Public Property Cloud_amount_307080_302035_302004_020011() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 11, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 11, 1) = value
            End Set
        End Property

        Public Property Height_of_base_of_cloud_307080_302035_302004_020013() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 13, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 13, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' 0 20 012 appears three times in 3 02 004. The fourth argument, 1, 2 or 3, selects the
        ''' occurrence and matches the i, ii and iii suffix. Swapping these arguments would address
        ''' a different cloud-type slot without any error from these accessors.
        ''' </summary>
        Public Property Cloud_type_307080_302035_302004_020012i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 1) = value
            End Set
        End Property

        Public Property Cloud_type_307080_302035_302004_020012ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 2) = value
            End Set
        End Property

        Public Property Cloud_type_307080_302035_302004_020012iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 3)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 4, 1)(0, 20, 12, 3) = value
            End Set
        End Property

        ''' <summary>
        ''' Under BUFR delayed replication, 0 31 001 holds the number of times the following group
        ''' repeats. Here it is reached directly in 3 02 035, one level above the 3 02 005 group
        ''' that follows.
        ''' </summary>
        Public Property Delayed_descriptor_replication_factor_307080_302035_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(0, 31, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(0, 31, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Every 3 02 005 accessor uses occurrence 1 of that node, so these properties reach only
        ''' the first replicated layer. The trailing underscore keeps the names distinct from
        ''' similar ones elsewhere.
        ''' </summary>
        Public Property Vertical_significance_307080_302035_302005_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 8, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 8, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Same parent node, 3 02 005, occurrence 1, as the vertical significance above.
        ''' </summary>
        Public Property Cloud_amount_307080_302035_302005_020011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 11, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 11, 1) = value
            End Set
        End Property

        Public Property Cloud_type_307080_302035_302005_020012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 12, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 12, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Height of cloud base in the first 3 02 005 layer; its counterpart in 3 02 004 is reached
        ''' through a different parent.
        ''' </summary>
        Public Property Height_of_base_of_cloud_307080_302035_302005_020013_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 13, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 35, 1)(3, 2, 5, 1)(0, 20, 13, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' A second replication factor, this one directly in 3 02 036; it is a separate node from
        ''' the one in 3 02 035.
        ''' </summary>
        Public Property Delayed_descriptor_replication_factor_307080_302036_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 31, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 31, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The 3 02 036 elements sit directly in that sequence with no nested group, so their
        ''' chains have two indexer calls.
        ''' </summary>
        Public Property Vertical_significance_307080_302036_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 8, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 8, 2, 1) = value
            End Set
        End Property

        Public Property Cloud_amount_307080_302036_020011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 20, 11, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 20, 11, 1) = value
            End Set
        End Property

        Public Property Cloud_type_307080_302036_020012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 20, 12, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 20, 12, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Cloud-top height, 0 20 014, is reached only through 3 02 036.
        ''' </summary>
        Public Property Height_of_top_of_cloud_307080_302036_020014_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 20, 14, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 20, 14, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Last element of the 3 02 036 group, addressed as 0 20 017.
        ''' </summary>
        Public Property Cloud_top_description_307080_302036_020017_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 20, 17, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 36, 1)(0, 20, 17, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens 3 02 047; its vertical significance is a different node from the 0 08 002 in other
        ''' groups because the parent differs.
        ''' </summary>
        Public Property Vertical_significance_307080_302047_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 47, 1)(0, 8, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 47, 1)(0, 8, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Cloud movement direction, 0 20 054, shares parent 3 02 047 with the vertical
        ''' significance above.
        ''' </summary>
        Public Property True_direction_from_which_clouds_are_moving_307080_302047_020054_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 47, 1)(0, 20, 54, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 47, 1)(0, 20, 54, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Shortest path in this set: 0 08 002 directly under 3 07 080, with two indexer calls. It
        ''' is distinct from the 0 08 002 nodes inside 3 02 004, 3 02 005, 3 02 036 and 3 02 047.
        ''' </summary>
        Public Property Vertical_significance_307080_008002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(0, 8, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(0, 8, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens 3 02 048. Bearing and elevation each appear twice in this sequence, and these
        ''' first copies use occurrence 1.
        ''' </summary>
        Public Property Bearing_or_azimuth_307080_302048_005021i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 5, 21, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 5, 21, 1) = value
            End Set
        End Property

        Public Property Elevation_angle_307080_302048_007021i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 7, 21, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 7, 21, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The single cloud-type node in 3 02 048 sits between the two bearing and elevation pairs.
        ''' </summary>
        Public Property Cloud_type_307080_302048_020012() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 20, 12, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 20, 12, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The second 0 05 021 in 3 02 048 is chosen by occurrence 2; the name suffix ii reflects
        ''' the same choice.
        ''' </summary>
        Public Property Bearing_or_azimuth______missing_to_cancel_the_previous_value___307080_302048_005021ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 5, 21, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 5, 21, 2) = value
            End Set
        End Property

        ''' <summary>
        ''' The second 0 07 021 in 3 02 048 is chosen by occurrence 2, the counterpart of the
        ''' elevation accessor with occurrence 1.
        ''' </summary>
        Public Property Elevation_angle______missing_to_cancel_the_previous_value___307080_302048_007021ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 7, 21, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 48, 1)(0, 7, 21, 2) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens 3 02 037; its ground-state, snow-depth and ground-minimum accessors all have
        ''' three-level chains.
        ''' </summary>
        Public Property State_of_ground___with_or_without_snow___307080_302037_020062() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 37, 1)(0, 20, 62, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 37, 1)(0, 20, 62, 1) = value
            End Set
        End Property

        Public Property Total_snow_depth_307080_302037_013013() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 37, 1)(0, 13, 13, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 37, 1)(0, 13, 13, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Element 0 12 113 in 3 02 037, reached with occurrence 1.
        ''' </summary>
        Public Property Ground_minimum_temperature___scale_2___past_12_hours_307080_302037_012113() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 37, 1)(0, 12, 113, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 37, 1)(0, 12, 113, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The last two accessors go through 3 02 043 and then the nested 3 02 038, four levels
        ''' down.
        ''' </summary>
        Public Property Present_weather_307080_302043_302038_020003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 20, 3, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 20, 3, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Shares the 3 02 043, 3 02 038 parent with present weather and is selected by 0 04 024,
        ''' occurrence 1.
        ''' </summary>
        Public Property Time_period_in_hours_307080_302043_302038_004024() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 80, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 4, 24, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 80, 1)(3, 2, 43, 1)(3, 2, 38, 1)(0, 4, 24, 1) = value
            End Set
        End Property

    End Class
End Module
