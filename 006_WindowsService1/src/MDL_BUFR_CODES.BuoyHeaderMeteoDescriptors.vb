' Builds a framed buoy report as bytes and exposes single nodes of the object's BUFR descriptor
' tree as named properties. ToFullReport reads the day, hour and minute descriptors through three
' of those properties. It writes an ASCII index line and a heading line, appends the bytes
' returned by ToBinary and a fixed trailer, then puts a CRLF and a ten-byte length field in front
' of everything. Each property is a get/set pass-through into the tree held in _bufr. It walks a
' chain of indexers whose four-number keys mirror the digit groups at the end of the property
' name. The properties keep no state of their own, so every read and write goes straight to _bufr.
Imports System.Text

Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_BUOY_BUFR

#Region "BUOY HEADER - 13"
        ''' <summary>
        ''' Returns index line, heading line, ToBinary bytes and trailer, all prefixed by a byte
        ''' count. STATION_CODE is placed in the heading exactly as given, with no length or content
        ''' check. INDEX defaults to 1 and only affects the first line. The Day, Hour and Minute
        ''' descriptors must already exist in _bufr, because their Value(1) is read directly while
        ''' the heading is built.
        ''' </summary>
        Public Function ToFullReport(STATION_CODE As String, Optional INDEX As Integer = 1) As Byte()

            ' Every part is appended to this list in order. The CRLF and length prefix are
            ' inserted at the front at the end, so the length can be measured over the finished
            ' body.
            Dim _Ret As New List(Of Byte)
            ' Pads INDEX to four digits, so 1 becomes "0001" and 42 becomes "0042". Values of
            ' 10000 or more produce five or more digits and shift everything after them. The
            ' length field still counts those extra bytes because it is measured afterwards.
            _Ret.AddRange(Encoding.ASCII.GetBytes(Format(INDEX, "0000")))
            _Ret.AddRange(Encoding.ASCII.GetBytes(vbCrLf))

            ' The parts are joined with no separator. For station "XYZ12" with day 5, hour 7 and
            ' minute 30, the heading is "IOBD46 XYZ12 050730". Day is raised to at least 1, and
            ' hour and minute to at least 0, so a day value of 0 still prints "01" and a negative
            ' hour prints "00". A value above 99 prints three digits and lengthens the heading.
            Dim BuoyString As String() = {
                "IOBD46 ",
                STATION_CODE,
                " ",
                Format(Math.Max(1, Me.Day_308008_301093_301036_301011_004003.Value(1)), "00"),
                Format(Math.Max(0, Me.Hour_308008_301093_301036_301012_004004.Value(1)), "00"),
                Format(Math.Max(0, Me.Minute_308008_301093_301036_301012_004005.Value(1)), "00")
            }

            ' The literal spaces inside the array items are the only delimiters in the heading.
            ' ASCII encoding replaces any non-ASCII character in STATION_CODE with a question
            ' mark, one byte per character.
            _Ret.AddRange(Encoding.ASCII.GetBytes(String.Concat(BuoyString)))

            _Ret.AddRange(Encoding.ASCII.GetBytes(vbCrLf))
            ' The binary body from ToBinary is copied between two CRLFs without any change. Its
            ' byte count feeds straight into the length field computed below.
            _Ret.AddRange(Me.ToBinary())
            _Ret.AddRange(Encoding.ASCII.GetBytes(vbCrLf))
            ' Fixed trailer of one space and ten zero characters, 11 bytes in all. It is included
            ' in the counted length.
            _Ret.AddRange(Encoding.ASCII.GetBytes(" 0000000000"))

            ' This CRLF is inserted at index 0 before the length is computed. It therefore ends up
            ' after the length field and is included in the count; swapping the two inserts would
            ' leave it outside the count.
            _Ret.InsertRange(0, Encoding.ASCII.GetBytes(vbCrLf))
            ' _Ret.Count gives the number of bytes after the prefix, written as eight digits plus
            ' a literal "00"; the ten prefix bytes are not counted. Example with INDEX 1, a
            ' five-character station code and 100 bytes from ToBinary: 4+2+19+2+100+2+11+2 = 142.
            ' That gives "0000014200" and a 152-byte array.
            _Ret.InsertRange(0, Encoding.ASCII.GetBytes(String.Concat(Format(_Ret.Count, "00000000"), "00")))

            Return _Ret.ToArray
        End Function

        ''' <summary>
        ''' Each key group (a, b, c, n) selects a child, and each group's first three numbers match
        ''' a digit group in the name suffix. Here the path is 308008 &gt; 301093 &gt; 301036 &gt;
        ''' 301003 &gt; 001011. The setter assigns through the same chain. A renamed or moved
        ''' property must therefore keep its name suffix and its index chain in step.
        ''' </summary>
        Public Property Ships_call_sign_308008_301093_301036_301003_001011() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 3, 1)(0, 1, 11, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 3, 1)(0, 1, 11, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Same parent path as the call-sign property, differing only in the last key (0,1,12).
        ''' Siblings under one parent are told apart by their final key.
        ''' </summary>
        Public Property Direction_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001012() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 3, 1)(0, 1, 12, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 3, 1)(0, 1, 12, 1) = value
            End Set
        End Property
        Public Property Speed_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001013() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 3, 1)(0, 1, 13, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 3, 1)(0, 1, 13, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Sits one level higher than its neighbours, as a direct child of 301036 rather than
        ''' inside a further nested group.
        ''' </summary>
        Public Property Type_of_station_308008_301093_301036_002001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(0, 2, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(0, 2, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Year, month and day share the 301011 group; only the last key changes between the three.
        ''' </summary>
        Public Property Year_308008_301093_301036_301011_004001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 11, 1)(0, 4, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 11, 1)(0, 4, 1, 1) = value
            End Set
        End Property
        Public Property Month_308008_301093_301036_301011_004002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 11, 1)(0, 4, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 11, 1)(0, 4, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' ToFullReport reads Value(1) of this node, clamped to at least 1, as the DD part of the
        ''' heading.
        ''' </summary>
        Public Property Day_308008_301093_301036_301011_004003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 11, 1)(0, 4, 3, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 11, 1)(0, 4, 3, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Hour and minute come from the 301012 group, not from 301011 like the date. ToFullReport
        ''' reads Value(1) of this node, clamped to at least 0, as HH.
        ''' </summary>
        Public Property Hour_308008_301093_301036_301012_004004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 12, 1)(0, 4, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 12, 1)(0, 4, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' ToFullReport reads Value(1) of this node, clamped to at least 0, as the MM part of the
        ''' heading.
        ''' </summary>
        Public Property Minute_308008_301093_301036_301012_004005() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 12, 1)(0, 4, 5, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 12, 1)(0, 4, 5, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Latitude and longitude share the 301023 group under 301036.
        ''' </summary>
        Public Property Latitude___coarse_accuracy___308008_301093_301036_301023_005002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 23, 1)(0, 5, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 23, 1)(0, 5, 2, 1) = value
            End Set
        End Property
        Public Property Longitude___coarse_accuracy___308008_301093_301036_301023_006002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 23, 1)(0, 6, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(3, 1, 36, 1)(3, 1, 23, 1)(0, 6, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This node and the next are direct children of 301093, two levels shallower than the time
        ''' and position nodes.
        ''' </summary>
        Public Property Height_of_station_platform_above_mean_sea_level_308008_301093_007030() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(0, 7, 30, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(0, 7, 30, 1) = value
            End Set
        End Property
        Public Property Height_of_barometer_above_mean_sea_level_308008_301093_007031() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(0, 7, 31, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 1, 93, 1)(0, 7, 31, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' First property in the second branch under 308008. The path goes into 302062 and then
        ''' 302001 instead of 301093.
        ''' </summary>
        Public Property Pressure___at_station_level___308008_302062_302001_010004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 1, 1)(0, 10, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 1, 1)(0, 10, 4, 1) = value
            End Set
        End Property
        Public Property Pressure_reduced_to_mean_sea_level_308008_302062_302001_010051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 1, 1)(0, 10, 51, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 1, 1)(0, 10, 51, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The name starts with an underscore because a Visual Basic identifier cannot begin with a
        ''' digit.
        ''' </summary>
        Public Property _3_hour_pressure_change_308008_302062_302001_010061() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 1, 1)(0, 10, 61, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 1, 1)(0, 10, 61, 1) = value
            End Set
        End Property
        Public Property Characteristic_of_pressure_tendency_308008_302062_302001_010063() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 1, 1)(0, 10, 63, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 1, 1)(0, 10, 63, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The key (0,7,32,1) appears three times in this file: here under 302052, at 228 under
        ''' 302053 and at 284 directly under 302062. Only the parent keys make them different nodes.
        ''' </summary>
        Public Property Height_of_sensor_above_marine_deck_platform___for_temperature_and_humidity_measurement___308008_302062_302052_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The key (0,7,33,1) likewise recurs under 302053 and directly under 302062. Each copy is
        ''' a separate node.
        ''' </summary>
        Public Property Height_of_sensor_above_water_surface___for_temperature_and_humidity_measurement___308008_302062_302052_007033() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 7, 33, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 7, 33, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Temperature, wet-bulb, dew point and humidity all sit in the 302052 group, next to the
        ''' two sensor-height nodes above.
        ''' </summary>
        Public Property Temperature_or_dry_bulb_temperature___scale2___308008_302062_302052_012101() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 12, 101, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 12, 101, 1) = value
            End Set
        End Property
        Public Property Method_of_wet_bulb_temperature_measurement_308008_302062_302052_002039() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 2, 39, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 2, 39, 1) = value
            End Set
        End Property
        Public Property Wet_bulb_temperature___scale_2___308008_302062_302052_012102() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 12, 102, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 12, 102, 1) = value
            End Set
        End Property
        Public Property Dew_point_temperature___scale_2___308008_302062_302052_012103() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 12, 103, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 12, 103, 1) = value
            End Set
        End Property
        Public Property Relative_humidity_308008_302062_302052_013003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 13, 3, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 52, 1)(0, 13, 3, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Visibility sensor heights and visibility itself form the 302053 group. It is a sibling
        ''' of 302052 under 302062.
        ''' </summary>
        Public Property Height_of_sensor_above_marine_deck_platform___for_visibility_measurement___308008_302062_302053_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 53, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 53, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        Public Property Height_of_sensor_above_water_surface___for_visibility_measurement___308008_302062_302053_007033() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 53, 1)(0, 7, 33, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 53, 1)(0, 7, 33, 1) = value
            End Set
        End Property
        Public Property Horizontal_visibility_308008_302062_302053_020001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 53, 1)(0, 20, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 53, 1)(0, 20, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Direct child of 302062, so it is a different node from the 007033 entries inside 302052
        ''' and 302053 despite the same final key.
        ''' </summary>
        Public Property Height_of_sensor_above_water_surface___set_to_missing_to_cancel_the_previous_308008_302062_007033() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 7, 33, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 7, 33, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The final key's fourth number is 1 here, and 2, 3 and 4 in the later 031000 properties.
        ''' That number is the only thing separating these nodes under the same parent, and the
        ''' roman numerals in the names follow it.
        ''' </summary>
        Public Property Short_delayed_descriptor_replication_factor_308008_302062_031000i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Precipitation sensor height and 24-hour total are grouped under 302034.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302062_302034_007032_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 34, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 34, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        Public Property Total_precipitation_past_24_hours_308008_302062_302034_013023_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 34, 1)(0, 13, 23, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 34, 1)(0, 13, 23, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Direct child of 302062 with key (0,7,32,1). It is distinct from the 007032 nodes nested
        ''' inside 302052, 302053 and 302034.
        ''' </summary>
        Public Property Height_of_sensor_above_marine_deck_platform___set_to_missing_to_cancel_the_previous_value___308008_302062_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Cloud cover and the cloud nodes after it are direct children of 302062, up to the
        ''' delayed replication factor.
        ''' </summary>
        Public Property Cloud_cover___total______________________________________________N_308008_302062_020010() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 10, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 10, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' First of two 008002 nodes directly under 302062, selected by fourth number 1. The one at
        ''' 396 uses 2, and the one at 364 sits inside 302005.
        ''' </summary>
        Public Property Vertical_significance_308008_302062_008002i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 8, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 8, 2, 1) = value
            End Set
        End Property
        Public Property Height_of_base_of_cloud_____________________________________h_308008_302062_020013() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 13, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 13, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Second 031000 node under 302062, selected by fourth number 2.
        ''' </summary>
        Public Property Short_delayed_descriptor_replication_factor_308008_302062_031000ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 2) = value
            End Set
        End Property
        Public Property Cloud_amount___of_low_or_middle_clouds_____________Nh_308008_302062_020011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 11, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 11, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The three cloud-type properties share (0,20,12) and differ only in the fourth number: 1
        ''' for low, 2 for middle and 3 for high.
        ''' </summary>
        Public Property Cloud_type___low_clouds______________________________________CL_308008_302062_020012i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 12, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 12, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Fourth number 2 selects the second 020012 node under 302062.
        ''' </summary>
        Public Property Cloud_type___middle_clouds_________________________________CM_308008_302062_020012ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 12, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 12, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Fourth number 3 selects the third 020012 node under 302062.
        ''' </summary>
        Public Property Cloud_type___high_clouds_____________________________________CH_308008_302062_020012iii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 12, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 20, 12, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Uses 031001 rather than 031000, so its key differs in the third number and no
        ''' fourth-number ordinal is needed.
        ''' </summary>
        Public Property Delayed_descriptor_replication_factor_308008_302062_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The next four properties go one level deeper, into 302005. Their keys repeat ones used
        ''' directly under 302062 (008002, 020011, 020012, 020013) but resolve to separate nodes.
        ''' </summary>
        Public Property Vertical_significance_308008_302062_302005_008002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 5, 1)(0, 8, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 5, 1)(0, 8, 2, 1) = value
            End Set
        End Property
        Public Property Cloud_amount_308008_302062_302005_020011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 5, 1)(0, 20, 11, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 5, 1)(0, 20, 11, 1) = value
            End Set
        End Property
        Public Property Cloud_type_308008_302062_302005_020012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 5, 1)(0, 20, 12, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 5, 1)(0, 20, 12, 1) = value
            End Set
        End Property
        Public Property Height_of_base_of_cloud_308008_302062_302005_020013_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 5, 1)(0, 20, 13, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 5, 1)(0, 20, 13, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Fourth number 2 selects the second 008002 node directly under 302062. It is distinct
        ''' from the node at 300 and from the one inside 302005.
        ''' </summary>
        Public Property Vertical_significance___set_to_missing_to_cancel_the_previous_value___308008_302062_008002ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 8, 2, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 8, 2, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Third 031000 node under 302062, selected by fourth number 3.
        ''' </summary>
        Public Property Short_delayed_descriptor_replication_factor_308008_302062_031000iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' The ice properties from here to the next replication factor are all children of 302055,
        ''' with final keys 020031 through 020038.
        ''' </summary>
        Public Property Ice_deposit___thickness___308008_302062_302055_020031_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 31, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 31, 1) = value
            End Set
        End Property
        Public Property Rate_of_ice_accretion_308008_302062_302055_020032_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 32, 1) = value
            End Set
        End Property
        Public Property Cause_of_ice_accretion_308008_302062_302055_020033_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 33, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 33, 1) = value
            End Set
        End Property
        Public Property Sea_ice_concentration_308008_302062_302055_020034_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 34, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 34, 1) = value
            End Set
        End Property
        Public Property Amount_and_type_of_ice_308008_302062_302055_020035_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 35, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 35, 1) = value
            End Set
        End Property
        Public Property Ice_situation_308008_302062_302055_020036_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 36, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 36, 1) = value
            End Set
        End Property
        Public Property Ice_development_308008_302062_302055_020037_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 37, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 37, 1) = value
            End Set
        End Property
        Public Property Bearing_of_ice_edge_308008_302062_302055_020038_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 38, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 55, 1)(0, 20, 38, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Fourth and last 031000 node under 302062 in this file, selected by fourth number 4.
        ''' </summary>
        Public Property Short_delayed_descriptor_replication_factor_308008_302062_031000iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 4) = value
            End Set
        End Property
        ''' <summary>
        ''' The last two properties sit under 302056, the final nested group reached in this file.
        ''' </summary>
        Public Property Method_of_sea_or_water_temperature_measurement_308008_302062_302056_002038_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 56, 1)(0, 2, 38, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 56, 1)(0, 2, 38, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The trailing "i" in the name has no counterpart in the key, whose fourth number is
        ''' simply 1, the same as every other single-occurrence node here.
        ''' </summary>
        Public Property Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___308008_302062_302056_007063i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 56, 1)(0, 7, 63, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                Me._bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 56, 1)(0, 7, 63, 1) = value
            End Set
        End Property

#End Region

    End Class
End Module
