' Reads buoy data files from a folder and turns them into SEN entries in a list the caller owns.
' AANDERAA_ParamDetector builds the list from the first line of a DATA.AEL file and the
' AANDERAA-CHANNELS-GUIDE setting, then appends LATITUDE and LONGITUDE as the last two entries.
' OCEANOR_ReadParamValue depends on that layout: it fills every entry but the last two from
' fixed-width columns and fills the last two from the LAT and LONG settings. ReadParamValue
' instead updates entries by exact name from the current month's files in its folder. Failed reads
' store the value 99999 with a last-update time of 1900/01/01, and good timestamps are shifted by
' the MIN-TUNE setting in minutes.
Imports System.IO
Partial Public Class clsLoggerInterface


    ''' <summary>
    ''' Returns the number of entries built (channels plus two), 0 when no DATA.AEL file is found,
    ''' -2 when the first line does not fit the channel count, or -1 on any other error. Only the
    ''' first DATA.AEL file found is used, because the loop exits once the list is built.
    ''' </summary>
    Function AANDERAA_ParamDetector(ByVal AANDERAAPath As String, ByRef Sensors As List(Of SEN)) As Int64
        Dim DataStr As String = ""
        Try
            Try
                ' Clearing first means a 0 or -2 result leaves the list empty; an exception here,
                ' such as from a Nothing list, is ignored, and that list then fails at its next
                ' use, returning -1.
                Sensors.Clear()
            Catch ex As Exception
            End Try
            Dim fileReader As System.IO.StreamReader
            Dim Files() As String = Directory.GetFiles(AANDERAAPath)
            For i As Int64 = 0 To Files.Count - 1 Step 1
                ' The pattern requires the file name to be exactly DATA.AEL in any letter case;
                ' every other file is skipped.
                If Files(i).ToUpper Like "*\DATA.AEL" Then
                    fileReader = New System.IO.StreamReader(Files(i))
                    Try
                        DataStr = fileReader.ReadToEnd
                    Finally
                        fileReader.Close()
                    End Try
                Else
                    Continue For
                End If
                ' Only the first line is examined; its token count must fit the channel list.
                Dim TMP_Data() As String = Split(DataStr, vbCrLf)
                If TMP_Data.Count > 0 Then
                    Dim parts() As String = Split(TMP_Data(0), " ")

                    ' Rebuilding the line with single spaces drops the empty tokens left by runs
                    ' of spaces, but each token is followed by a space, so the second split yields
                    ' one extra empty element at the end.
                    Dim Finaldata As String = ""
                    parts = Split(TMP_Data(0), " ")
                    For j As Integer = 0 To parts.Count - 1 Step 1
                        If Trim(parts(j)) <> "" Then
                            Finaldata = Finaldata + Trim(parts(j)) + " "
                        End If
                    Next
                    parts = Split(Finaldata, " ")
                    ' The setting is read as a semicolon-separated list with an optional Channels:
                    ' or CHANNELS: prefix removed; each name is trimmed when its entry is created.
                    Dim Channels() As String = Split(CStr(CA.GetConfigItem("Software\Lordabex\AWS\Config", "AANDERAA-CHANNELS-GUIDE")).Replace("Channels:", "").Replace("CHANNELS:", ""), ";")
                    ' Because of that trailing element, the line needs exactly two more non-blank
                    ' tokens than there are channels: for 4 configured channels it needs 6 tokens,
                    ' giving 7 parts and 7 - 3 = 4.
                    If parts.Count - 3 = Channels.Count Then
                        For j As Int64 = 0 To Channels.Count - 1 Step 1
                            Dim Sen As New SEN
                            Sen.Sensor_Name = Trim(Channels(j))
                            WriteLogs(Sen.Sensor_Name, "Info")
                            Sensors.Add(Sen)
                        Next
                        Exit For
                    Else
                        ' Returning here skips the LATITUDE and LONGITUDE entries, so the list
                        ' stays empty.
                        Return -2
                    End If
                Else
                    Exit For
                End If
            Next
            ' Position entries are added after the channels, so they are the last two;
            ' OCEANOR_ReadParamValue writes the LAT and LONG settings into exactly those two
            ' slots.
            If Sensors.Count > 0 Then
                Dim Sen As New SEN
                Sen.Sensor_Name = "LATITUDE"
                WriteLogs(Sen.Sensor_Name, "Info")
                Sensors.Add(Sen)
                Sen = New SEN
                Sen.Sensor_Name = "LONGITUDE"
                WriteLogs(Sen.Sensor_Name, "Info")
                Sensors.Add(Sen)
            End If
            Return Sensors.Count
        Catch ex As Exception
            WriteLogs("AANDERAA_ParamDetector: " + ex.Message, "Error_Log")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Updates entries matched by exact, case-sensitive name: T_Sea, Wave_Direction, H_AV, T_AV,
    ''' Longitude and Latitude. Other entries, and entries whose file for the current month is
    ''' absent, keep their previous values.
    ''' </summary>
    Public Function ReadParamValue(ByVal DatawellPath As String, ByRef Sensors As List(Of SEN)) As Int64
        Dim Sens As New List(Of SEN)
        Try
            Dim fileReader As System.IO.StreamReader
            Dim DataStr As String
            Dim Files() As String = Directory.GetFiles(DatawellPath)
            For i As Int64 = 0 To Files.Count - 1 Step 1
                ' Files are chosen by the current local year and month in the name, so once a new
                ' month starts the previous month's files are no longer read. If several names
                ' match, the later file in the listing overwrites the values.
                If Files(i).ToUpper.Contains(Now.ToString("yyyy-MM") + ".HIS") Then
                    Try
                        fileReader = New System.IO.StreamReader(Files(i))
                        Try
                            DataStr = fileReader.ReadToEnd
                        Finally
                            fileReader.Close()
                        End Try
                        Dim TMP_Data() As String = Split(DataStr, vbCrLf)
                        ' The second-to-last element is used because a file ending in a line break
                        ' leaves an empty last element; fields are comma separated.
                        Dim TMP_Param() As String = Split(TMP_Data(TMP_Data.Count - 2), ",")
                        Dim D As DateTime
                        Try
                            ' The first 19 characters hold a yyyy-MM-ddTHH:mm:ss stamp, and
                            ' replacing the T with a space lets CDate parse it.
                            D = CDate(TMP_Data(TMP_Data.Count - 2).Substring(0, 19).Replace("T", " "))
                            Dim MinTune As New Int64
                            ' MIN-TUNE shifts the stamp by whole minutes; for example, 30 moves it
                            ' half an hour later. An unreadable setting counts as 0, while an
                            ' unparsable stamp falls back to the 1900/01/01 marker and the values
                            ' are still stored.
                            Try : MinTune = CA.GetConfigItem("Software\Lordabex\AWS\Config", "MIN-TUNE") : Catch ex As Exception : MinTune = 0 : End Try
                            D = D.AddMinutes(MinTune)
                        Catch ex As Exception
                            D = CDate("1900/01/01 00:00:00")
                        End Try
                        For j As Int64 = 0 To Sensors.Count - 1 Step 1
                            If Sensors(j).Sensor_Name = "T_Sea" Then
                                Try
                                    ' Val yields 0 for non-numeric text instead of failing, so
                                    ' only a missing field, as in a line with fewer than 18
                                    ' fields, reaches the 99999 marker.
                                    Sensors(j).Sensor_Value = Val(TMP_Param(17))
                                    Sensors(j).Sensor_LastUpdate = D
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999
                                    Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                                End Try
                            ElseIf Sensors(j).Sensor_Name = "Wave_Direction" Then
                                Try
                                    Sensors(j).Sensor_Value = Val(TMP_Param(2))
                                    Sensors(j).Sensor_LastUpdate = D
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999
                                    Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                                End Try
                            End If
                        Next
                    Catch ex As Exception
                        ' Reached when the file cannot be read or has no line break, which makes
                        ' the line index negative; both sensors this file feeds are marked as
                        ' failed.
                        For j As Int64 = 0 To Sensors.Count - 1 Step 1
                            If Sensors(j).Sensor_Name = "T_Sea" Then
                                Sensors(j).Sensor_Value = 99999
                                Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                            ElseIf Sensors(j).Sensor_Name = "Wave_Direction" Then
                                Sensors(j).Sensor_Value = 99999
                                Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                            End If
                        Next
                    End Try
                ElseIf Files(i).ToUpper.Contains(Now.ToString("yyyy-MM") + ".HIW") Then
                    Try
                        fileReader = New System.IO.StreamReader(Files(i))
                        Try
                            DataStr = fileReader.ReadToEnd
                        Finally
                            fileReader.Close()
                        End Try
                        Dim TMP_Data() As String = Split(DataStr, vbCrLf)
                        ' Same layout as the .HIS file, with H_AV taken from field 6 and T_AV from
                        ' field 7.
                        Dim TMP_Param() As String = Split(TMP_Data(TMP_Data.Count - 2), ",")
                        Dim D As DateTime
                        Try
                            D = CDate(TMP_Data(TMP_Data.Count - 2).Substring(0, 19).Replace("T", " "))
                            Dim MinTune As New Int64
                            Try : MinTune = CA.GetConfigItem("Software\Lordabex\AWS\Config", "MIN-TUNE") : Catch ex As Exception : MinTune = 0 : End Try
                            D = D.AddMinutes(MinTune)
                        Catch ex As Exception
                            D = CDate("1900/01/01 00:00:00")
                        End Try
                        For j As Int64 = 0 To Sensors.Count - 1 Step 1
                            If Sensors(j).Sensor_Name = "H_AV" Then
                                Try
                                    Sensors(j).Sensor_Value = Val(TMP_Param(6))
                                    Sensors(j).Sensor_LastUpdate = D
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999
                                    Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                                End Try
                            ElseIf Sensors(j).Sensor_Name = "T_AV" Then
                                Try
                                    Sensors(j).Sensor_Value = Val(TMP_Param(7))
                                    Sensors(j).Sensor_LastUpdate = D
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999
                                    Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                                End Try
                            End If
                        Next
                    Catch ex As Exception
                        For j As Int64 = 0 To Sensors.Count - 1 Step 1
                            If Sensors(j).Sensor_Name = "H_AV" Then
                                Sensors(j).Sensor_Value = 99999
                                Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                            ElseIf Sensors(j).Sensor_Name = "T_AV" Then
                                Sensors(j).Sensor_Value = 99999
                                Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                            End If
                        Next
                    End Try
                ElseIf Files(i).ToUpper.Contains(Now.ToString("yyyy-MM") + " GPS.TXT") Then
                    Try
                        fileReader = New System.IO.StreamReader(Files(i))
                        Try
                            DataStr = fileReader.ReadToEnd
                        Finally
                            fileReader.Close()
                        End Try
                        Dim TMP_Data() As String = Split(DataStr, vbCrLf)
                        Dim TMP_Param_RAW As String = TMP_Data(TMP_Data.Count - 2)
                        ' A single Replace only halves runs of spaces, so a run of four spaces
                        ' still leaves an empty field after the split and shifts the later
                        ' positions.
                        TMP_Param_RAW = TMP_Param_RAW.Replace("  ", " ")
                        Dim TMP_Param() As String = Split(TMP_Param_RAW, " ")
                        Dim D As DateTime
                        Try
                            D = CDate(TMP_Param_RAW.Substring(0, 19).Replace("T", " "))
                            Dim MinTune As New Int64
                            Try : MinTune = CA.GetConfigItem("Software\Lordabex\AWS\Config", "MIN-TUNE") : Catch ex As Exception : MinTune = 0 : End Try
                            D = D.AddMinutes(MinTune)
                        Catch ex As Exception
                            D = CDate("1900/01/01 00:00:00")
                        End Try
                        For j As Int64 = 0 To Sensors.Count - 1 Step 1
                            If Sensors(j).Sensor_Name = "Longitude" Then
                                Try
                                    ' Field 3 goes to Longitude and field 2 to Latitude, each
                                    ' passed through DD2DMS before it is stored.
                                    Sensors(j).Sensor_Value = DD2DMS(Val(TMP_Param(3)))
                                    Sensors(j).Sensor_LastUpdate = D
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999
                                    Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                                End Try
                            ElseIf Sensors(j).Sensor_Name = "Latitude" Then
                                Try
                                    Sensors(j).Sensor_Value = DD2DMS(Val(TMP_Param(2)))
                                    Sensors(j).Sensor_LastUpdate = D
                                Catch ex As Exception
                                    Sensors(j).Sensor_Value = 99999
                                    Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                                End Try
                            End If
                        Next
                    Catch ex As Exception
                        For j As Int64 = 0 To Sensors.Count - 1 Step 1
                            If Sensors(j).Sensor_Name = "Longitude" Then
                                Sensors(j).Sensor_Value = 99999
                                Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                            ElseIf Sensors(j).Sensor_Name = "Latitude" Then
                                Sensors(j).Sensor_Value = 99999
                                Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                            End If
                        Next
                    End Try
                End If
            Next


        Catch ex As Exception
            WriteLogs("ReadParamValue: " + ex.Message, "Error_Log")
            Return -1
        End Try
        ' This returns the list size, not how many sensors were updated. Errors outside the
        ' per-file handlers are logged and return -1.
        Return Sensors.Count
    End Function
    ''' <summary>
    ''' Returns the number of entries written from the last matching file, including the two
    ''' position entries, or -1 when the folder cannot be listed or another unhandled error occurs.
    ''' Entries must follow the AANDERAA_ParamDetector layout, channels first and position last.
    ''' </summary>
    Public Function OCEANOR_ReadParamValue(ByVal OceanorPath As String, ByRef Sensors As List(Of SEN)) As Int64
        Dim SensorUpdateCounter As Int64
        Dim Sens As New List(Of SEN)
        Try
            Dim fileReader As System.IO.StreamReader
            Dim DataStr As String
            Dim Files() As String = Directory.GetFiles(OceanorPath)
            For i As Int64 = 0 To Files.Count - 1 Step 1
                ' The name must be OCEANOR- followed by exactly 12 characters and .TXT; every
                ' matching file is processed in turn, so the last one in the listing decides the
                ' final values.
                If Files(i).ToUpper Like "*OCEANOR-????????????.TXT" Then
                    Try
                        fileReader = New System.IO.StreamReader(Files(i))
                        Try
                            DataStr = fileReader.ReadToEnd
                        Finally
                            fileReader.Close()
                        End Try
                        Dim TMP_Data() As String = Split(DataStr, vbCrLf)
                        ' Unlike ReadParamValue, the final element is read, so a file ending with
                        ' a line break gives an empty line: the date falls back to the 1900 marker
                        ' and the Substring below throws into the per-file handler.
                        Dim TMP_Param As String = TMP_Data(TMP_Data.Count - 1)
                        Dim D As DateTime
                        Try
                            ' The first 20 characters hold the timestamp, which is trimmed and
                            ' parsed by CDate using the current culture's date format.
                            D = CDate(Trim(TMP_Param.Substring(0, 20)))
                            Dim MinTune As New Int64
                            Try : MinTune = CA.GetConfigItem("Software\Lordabex\AWS\Config", "MIN-TUNE") : Catch ex As Exception : MinTune = 0 : End Try
                            D = D.AddMinutes(MinTune)
                        Catch ex As Exception
                            D = CDate("1900/01/01 00:00:00")
                        End Try
                        ' After the timestamp, each channel has a 12-character column in list
                        ' order: with six entries, channels 0 to 3 are read from offsets 0, 12, 24
                        ' and 36 of the remainder.
                        TMP_Param = TMP_Param.Substring(20)
                        ' The counter restarts for each file, so the result reflects only the last
                        ' file processed; it counts every channel attempted, including those set
                        ' to the failure marker.
                        SensorUpdateCounter = 0 'IMPORTANT
                        For j As Int64 = 0 To Sensors.Count - 3 Step 1
                            Try
                                ' The trimmed text is stored as it is, not passed through Val; a
                                ' line too short for a column throws and marks only that channel.
                                Sensors(j).Sensor_Value = Trim(TMP_Param.Substring(j * 12, 12))
                                Sensors(j).Sensor_LastUpdate = D
                            Catch ex As Exception
                                Sensors(j).Sensor_Value = 99999
                                Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                            End Try
                            SensorUpdateCounter += 1
                        Next
                        WriteLogs("sen_update_counter:" & SensorUpdateCounter & " LAT:" & Val(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT")), "Info")

                        ' With fewer than three entries the loop above does not run, the counter
                        ' stays 0 and the position slots are left untouched.
                        If SensorUpdateCounter > 0 Then
                            Sensors(Sensors.Count - 2).Sensor_Value = Val(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT"))
                            ' Position entries take the time of the first channel, so they carry
                            ' the 1900 marker if that column failed.
                            Sensors(Sensors.Count - 2).Sensor_LastUpdate = Sensors(0).Sensor_LastUpdate
                            SensorUpdateCounter += 1
                            Sensors(Sensors.Count - 1).Sensor_Value = Val(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LONG"))
                            Sensors(Sensors.Count - 1).Sensor_LastUpdate = Sensors(0).Sensor_LastUpdate
                            SensorUpdateCounter += 1
                        End If


                    Catch ex As Exception
                        ' A per-file failure marks only the channels; the last two position
                        ' entries keep their previous values.
                        For j As Int64 = 0 To Sensors.Count - 3 Step 1
                            Sensors(j).Sensor_Value = 99999
                            Sensors(j).Sensor_LastUpdate = CDate("1900/01/01 00:00:00")
                        Next
                    End Try
                End If
            Next


        Catch ex As Exception
            WriteLogs("OCEANOR_ReadParamValue: " + ex.Message, "Error_Log")
            Return -1
        End Try
        WriteLogs("sen_update_counter:" & SensorUpdateCounter, "Info")
        Return SensorUpdateCounter
    End Function
End Class
