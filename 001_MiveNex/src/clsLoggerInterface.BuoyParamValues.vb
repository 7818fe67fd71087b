' Reads the newest record from this month's instrument data files in a folder and copies selected
' values into a list of sensor objects passed by reference. One method handles .HIS, .HIW and GPS
' text files, and another handles fixed-width OCEANOR files. Both methods take each file's final
' record, parse its leading timestamp, shift it by the MIN-TUNE configuration minutes, and stamp
' that time on each sensor they fill. A failure writes the value 99999 and the 1900 placeholder
' timestamp instead. Text comparison mode makes the sensor-name matches and the Like pattern
' case-insensitive.
Option Compare Text

Imports System.IO
Imports System.IO.Ports
Partial Public Class clsLoggerInterface

    ''' <summary>
    ''' Returns Sensors.Count whatever was found, because the outer Try swallows directory errors,
    ''' so the result does not show whether any sensor was filled. Only sensors named T_Sea, H_AV,
    ''' T_AV, Longitude and Latitude are touched; others keep their previous values.
    ''' </summary>
    Public Function ReadParamValue(DatawellPath As String, ByRef Sensors As List(Of SEN)) As Long
        Dim objFile As StreamReader
        Dim FileText As String
        Dim Lines() As String
        Dim Cols() As String
        Dim arrFiles() As String
        Dim Last_Update As Date
        ' Minutes added to each parsed timestamp; stays 0 when the MIN-TUNE configuration read
        ' fails.
        Dim Last_Update_Minus As Long = 0
        Try
            arrFiles = Directory.GetFiles(DatawellPath)
            For i As Long = 0 To arrFiles.Count - 1
                ' Only files for the current year and month are read. Names are matched
                ' upper-cased because String.Contains ignores Option Compare. When several files
                ' match, each is processed in turn, and a later one overwrites the same sensors.
                If arrFiles(i).ToUpper.Contains(Now.ToString("yyyy-MM") & ".HIS") Then
                    Try
                        objFile = New StreamReader(arrFiles(i))
                        FileText = objFile.ReadToEnd
                        objFile.Close()
                        Lines = Split(FileText, vbCrLf)
                        ' Uses the second-to-last element because a file ending in CRLF leaves an
                        ' empty last element after Split. A file with no line break makes the
                        ' index -1 and falls to the catch below.
                        Cols = Split(Lines(Lines.Count - 2), ",")
                        Try
                            ' The first 19 characters are expected as yyyy-MM-ddTHH:mm:ss, and
                            ' replacing T with a space lets the implicit String-to-Date conversion
                            ' parse them. With MIN-TUNE = -30, a line stamped 12:30:00 is reported
                            ' as 12:00:00.
                            Last_Update = Lines(Lines.Count - 2).Substring(0, 19).Replace("T", " ")
                            Try
                                Last_Update_Minus = CA.GetConfigItem(RegPath, "MIN-TUNE")
                            Catch ex As Exception
                                Last_Update_Minus = 0
                            End Try
                            Last_Update = Last_Update.AddMinutes(Last_Update_Minus)
                        Catch ex As Exception
                            ' A timestamp that cannot be parsed still lets the values below be
                            ' read; only their time becomes the placeholder.
                            Last_Update = "1900/01/01 00:00:00"
                        End Try

                        For j As Long = 0 To Sensors.Count - 1
                            If Sensors(j).Sensor_Name = "T_Sea" Then
                                Try
                                    ' Val returns 0 for non-numeric text rather than throwing, so
                                    ' this Try only catches a record with fewer than 18 fields.
                                    Sensors(j).Sensor_Value = Val(Cols(17))
                                    Sensors(j).Sensor_LastUpdate = Last_Update
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999F
                                    Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                                End Try
                            End If
                        Next
                    Catch ex As Exception
                        ' Reached when the file cannot be opened or read or has too few lines.
                        ' Only T_Sea is reset, so the HIW and GPS sensors stay as their own files
                        ' set them.
                        For j As Long = 0 To Sensors.Count - 1
                            If Sensors(j).Sensor_Name = "T_Sea" Then
                                Sensors(j).Sensor_Value = 99999F
                                Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                            End If
                        Next
                    End Try

                ElseIf arrFiles(i).ToUpper.Contains(Now.ToString("yyyy-MM") & ".HIW") Then
                    Try
                        objFile = New StreamReader(arrFiles(i))
                        FileText = objFile.ReadToEnd
                        objFile.Close()
                        Lines = Split(FileText, vbCrLf)
                        Cols = Split(Lines(Lines.Count - 2), ",")
                        Try
                            Last_Update = Lines(Lines.Count - 2).Substring(0, 19).Replace("T", " ")
                            Try
                                Last_Update_Minus = CA.GetConfigItem(RegPath, "MIN-TUNE")
                            Catch ex As Exception
                                Last_Update_Minus = 0
                            End Try
                            Last_Update = Last_Update.AddMinutes(Last_Update_Minus)
                        Catch ex As Exception
                            Last_Update = "1900/01/01 00:00:00"
                        End Try

                        For j As Long = 0 To Sensors.Count - 1
                            If Sensors(j).Sensor_Name = "H_AV" Then
                                Try
                                    ' In wave-file records, field 6 feeds H_AV and field 7 feeds
                                    ' T_AV.
                                    Sensors(j).Sensor_Value = Val(Cols(6))
                                    Sensors(j).Sensor_LastUpdate = Last_Update
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999F
                                    Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                                End Try

                            ElseIf Sensors(j).Sensor_Name = "T_AV" Then
                                Try
                                    Sensors(j).Sensor_Value = Val(Cols(7))
                                    Sensors(j).Sensor_LastUpdate = Last_Update
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999F
                                    Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                                End Try
                            End If
                        Next
                    Catch ex As Exception
                        For j As Long = 0 To Sensors.Count - 1
                            If Sensors(j).Sensor_Name = "H_AV" Then
                                Sensors(j).Sensor_Value = 99999F
                                Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                            ElseIf Sensors(j).Sensor_Name = "T_AV" Then
                                Sensors(j).Sensor_Value = 99999F
                                Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                            End If
                        Next
                    End Try
                ElseIf arrFiles(i).ToUpper.Contains(Now.ToString("yyyy-MM") & " GPS.TXT") Then
                    Try
                        objFile = New StreamReader(arrFiles(i))
                        FileText = objFile.ReadToEnd
                        objFile.Close()
                        Lines = Split(FileText, vbCrLf)
                        Dim TL As String = Lines(Lines.Count - 2)
                        ' One Replace pass turns each double space into one, so the indices below
                        ' assume fields separated by one or two spaces. A run of three spaces
                        ' still leaves an empty field.
                        TL = TL.Replace("  ", " ")
                        Cols = Split(TL, " ")
                        Try
                            Last_Update = TL.Substring(0, 19).Replace("T", " ")
                            Try
                                Last_Update_Minus = CA.GetConfigItem(RegPath, "MIN-TUNE")
                            Catch ex As Exception
                                Last_Update_Minus = 0
                            End Try
                            Last_Update = Last_Update.AddMinutes(Last_Update_Minus)
                        Catch ex As Exception
                            Last_Update = "1900/01/01 00:00:00"
                        End Try

                        For j As Long = 0 To Sensors.Count - 1
                            If Sensors(j).Sensor_Name = "Longitude" Then
                                Try
                                    ' Field 3 is longitude and field 2 latitude in decimal
                                    ' degrees, each stored as the DD2DMS string, e.g. 12.5 becomes
                                    ' "12.3000".
                                    Sensors(j).Sensor_Value = DD2DMS(Val(Cols(3)))
                                    Sensors(j).Sensor_LastUpdate = Last_Update
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999F
                                    Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                                End Try

                            ElseIf Sensors(j).Sensor_Name = "Latitude" Then
                                Try
                                    Sensors(j).Sensor_Value = DD2DMS(Val(Cols(2)))
                                    Sensors(j).Sensor_LastUpdate = Last_Update
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999F
                                    Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                                End Try
                            End If
                        Next
                    Catch ex As Exception
                        For j As Long = 0 To Sensors.Count - 1
                            If Sensors(j).Sensor_Name = "Longitude" Then
                                Sensors(j).Sensor_Value = 99999F
                                Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                            ElseIf Sensors(j).Sensor_Name = "Latitude" Then
                                Sensors(j).Sensor_Value = 99999F
                                Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                            End If
                        Next
                    End Try

                End If

            Next

        Catch ex As Exception
        End Try

        Return Sensors.Count
    End Function


    ''' <summary>
    ''' Fills sensors by position rather than by name: the list's last two entries take LAT and LONG
    ''' from configuration, and all others come from file columns. Returns -1 when the folder cannot
    ''' be listed; otherwise it returns the counter as last set, which is 0 if no file matched. That
    ''' counter equals Sensors.Count after a fully parsed file, and is 0 when the list has two or
    ''' fewer entries.
    ''' </summary>
    Public Function OCEANOR_ReadParamValue(OceanorPath As String, ByRef Sensors As List(Of SEN)) As Long
        Dim objFile As StreamReader
        Dim FileText As String
        Dim Lines() As String
        Dim arrFiles() As String
        Dim Last_Update As Date
        Dim Last_Update_Minus As Long = 0
        Dim ColumnData As String
        Dim I As Long
        Dim sen_update_counter As Long = 0

        Try
            arrFiles = Directory.GetFiles(OceanorPath)
            For I = 0 To arrFiles.Count - 1
                ' Under text comparison this matches, in any case, a name ending in OCEANOR-
                ' followed by exactly 12 characters and .TXT.
                If arrFiles(I).ToUpper Like "*OCEANOR-????????????.TXT" Then
                    Try
                        objFile = New StreamReader(arrFiles(I))
                        FileText = objFile.ReadToEnd
                        objFile.Close()
                        Lines = Split(FileText, vbCrLf)
                        ' The last element is taken as the record, so the file is expected not to
                        ' end with CRLF. A trailing line break leaves an empty string, whose
                        ' Substring(20) throws and sends every column sensor to the placeholder.
                        ColumnData = Lines(Lines.Count - 1)
                        Try
                            ' The first 20 characters hold the timestamp, trimmed of padding
                            ' before the implicit Date conversion.
                            Last_Update = Trim(ColumnData.Substring(0, 20))
                            Try
                                Last_Update_Minus = CA.GetConfigItem(RegPath, "MIN-TUNE")
                            Catch ex As Exception
                                Last_Update_Minus = 0
                            End Try
                            Last_Update = Last_Update.AddMinutes(Last_Update_Minus)
                        Catch ex As Exception
                            Last_Update = "1900/01/01 00:00:00"
                        End Try
                        ColumnData = ColumnData.Substring(20)

                        sen_update_counter = 0
                        ' Columns are fixed 12-character fields after the timestamp, and sensor j
                        ' reads characters j*12 to j*12+11 of the remainder. With 5 sensors,
                        ' indices 0-2 read offsets 0, 12 and 24, and indices 3-4 are left for LAT
                        ' and LONG. A record too short for a field makes Substring throw and sets
                        ' only that sensor to the placeholder.
                        For j As Long = 0 To Sensors.Count - 3
                            Try
                                Sensors(j).Sensor_Value = Trim(ColumnData.Substring(j * 12, 12))
                                Sensors(j).Sensor_LastUpdate = Last_Update
                            Catch ex As Exception
                                Sensors(j).Sensor_Value = 99999F
                                Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                            End Try
                            ' Counts each attempted field, whether or not it parsed.
                            sen_update_counter += 1
                        Next
                        WriteLogs("sen_update_counter:" & sen_update_counter & " LAT:" & Val(CA.GetConfigItem(RegPath, "LAT")))
                        If sen_update_counter > 0 Then
                            ' The position values come from configuration, not the file, and are
                            ' stamped with the current time rather than the record time.
                            Sensors(Sensors.Count - 2).Sensor_Value = Val(CA.GetConfigItem(RegPath, "LAT"))
                            Sensors(Sensors.Count - 2).Sensor_LastUpdate = Now
                            sen_update_counter += 1
                            Sensors(Sensors.Count - 1).Sensor_Value = Val(CA.GetConfigItem(RegPath, "LONG"))
                            Sensors(Sensors.Count - 1).Sensor_LastUpdate = Now
                            sen_update_counter += 1
                        End If
                    Catch ex As Exception
                        ' An exception anywhere in the file block, including the log and
                        ' configuration calls after the loop, overwrites the column sensors with
                        ' the placeholder; the last two entries are not reset here.
                        For j As Long = 0 To Sensors.Count - 3
                            Sensors(j).Sensor_Value = 99999F
                            Sensors(j).Sensor_LastUpdate = "1900/01/01 00:00:00"
                        Next
                    End Try

                End If

            Next

        Catch ex As Exception
            WriteLogs("OCEANOR_ReadParamValue:" & ex.Message)
            Return -1
        End Try
        WriteLogs("sen_update_counter:" & sen_update_counter)
        Return (sen_update_counter)
    End Function


    ''' <summary>
    ''' Converts decimal degrees to a signed "D.MMSS" string. The absolute value is split into whole
    ''' degrees, minutes and rounded seconds. Degrees are padded to at least two digits, and minutes
    ''' and seconds to two. For -3.5 the result is "-03.3000".
    ''' </summary>
    Public Function DD2DMS(DD As Single) As String
        Dim TLat As Double
        Dim degrees As Integer
        Dim minutes As Integer
        Dim seconds As Integer
        Dim nd As Single
        Dim nm As Single
        Dim ns As Single
        Dim TMP As Single
        Dim RDMS As String

        TLat = Math.Abs(DD)
        degrees = Int(TLat)
        'get decimal part of degrees
        nd = TLat - degrees
        'convert nd to minutes

        TMP = nd * 60
        minutes = Int(TMP)
        'get decimal part of minutes
        nm = TMP - minutes
        TMP = nm * 60
        seconds = Int(TMP)
        ns = TMP - seconds
        ' Seconds are rounded half up from the fractional remainder, and the two checks below
        ' carry a rounded 60 upward. So about 10.99999 yields "11.0000" rather than "10.5960".
        seconds = seconds + IIf(ns >= 0.5, 1, 0)
        If seconds >= 60 Then seconds -= 60 : minutes += 1
        If minutes >= 60 Then minutes -= 60 : degrees += 1
        'make sure the string will look pretty

        RDMS = IIf(DD < 0, "-", "") & Format(degrees, "00") & "." & Format(minutes, "00") & Format(seconds, "00")

        DD2DMS = RDMS
        Return RDMS
    End Function


End Class
