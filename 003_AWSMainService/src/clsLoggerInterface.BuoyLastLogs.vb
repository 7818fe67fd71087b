' Turns instrument files found in a folder into current sensor values or into rows of fixed
' 25-character columns appended to a caller's list. AANDERAA_ReadParamValue fills a SEN list from
' the first line of DATA.AEL. The three ReadLastLogFrom variants parse every line of their files,
' shift each timestamp by the MIN-TUNE minutes returned by CA.GetConfigItem, and emit a date
' column, a time column and value columns. The OCEANOR and AANDERAA readers rename files after
' reading them, so later passes, including AANDERAA_ReadParamValue, skip those files. Small
' helpers format degrees, character codes and a length code.
Imports System.IO
Imports System.ServiceProcess
Imports System.Windows.Forms
Imports System.Data.SqlClient
Partial Public Class clsLoggerInterface
    ''' <summary>
    ''' Returns -2 when the value count on the first line disagrees with the channel guide;
    ''' otherwise it returns Sensors.Count, whether or not anything was read. The number of values
    ''' actually stored only goes to the log. Sensors is filled in place by position, so it needs an
    ''' entry for every value. Its last two entries receive the configured LAT and LONG, which
    ''' overwrite any value written there.
    ''' </summary>
    Public Function AANDERAA_ReadParamValue(ByVal AANDERAAPath As String, ByRef Sensors As List(Of SEN)) As Long
        Dim AEM_Lines As New List(Of SEN)
        Dim strLines As String
        Dim str_AEM_File As String
        Dim arrLines() As String
        Dim arrCell() As String
        Dim lngLines As Long

        ' One timestamp is taken before reading and stamped on every sensor, so all values from
        ' one call share the same LastUpdate.
        Dim datCurDate As DateTime = Now
        Try
            For Each file_name As String In System.IO.Directory.GetFiles(AANDERAAPath)
                ' Only a file named DATA.AEL matches, in any letter case. The backslash in the
                ' pattern keeps names such as OLDDATA.AEL, and renamed DATA_….AEL files, out.
                If file_name.ToUpper Like "*\DATA.AEL" Then
                    Try
                        Dim sr As System.IO.StreamReader
                        sr = New StreamReader(file_name)
                        Try
                            str_AEM_File = sr.ReadToEnd
                        Finally
                            sr.Close()
                        End Try
                        ' Only the first line is used here, whereas AANDERAA_ReadLastLogFrom
                        ' parses every line of the same file.
                        arrLines = Split(str_AEM_File, vbNewLine)
                        If arrLines.Count > 0 Then
                            arrCell = Split(arrLines(0), " ")
                            ' Rebuilds the line with each run of spaces collapsed to one and a
                            ' trailing space added. After the next Split, the tokens sit at fixed
                            ' indexes and one empty element follows the last value.
                            Dim strNewData As String = ""
                            arrCell = Split(arrLines(0), " ")
                            For i = 0 To arrCell.Count - 1
                                If Not Trim(arrCell(i)) = "" Then
                                    strNewData = strNewData & Trim(arrCell(i)) & " "
                                End If
                            Next

                            arrCell = Split(strNewData, " ")
                            Dim arrChannel() As String
                            arrChannel = Split(CA.GetConfigItem("Software\Lordabex\AWS\Config", "AANDERAA-CHANNELS-GUIDE"), ";")
                            lngLines = 0
                            ' The first two tokens are skipped, since AANDERAA_ReadLastLogFrom
                            ' parses them as date and time. The last element is the empty one
                            ' after the trailing space, hence the -3. Example: date, time, 12.3,
                            ' 4.5 split into five elements, so the guide must list exactly two
                            ' channels.
                            If (arrCell.Count - 3) = arrChannel.Count Then
                                ' The value at index j goes to Sensors(j - 2), so the first value
                                ' lands in Sensors(0). The guide's contents serve only as a count,
                                ' never to pick a sensor.
                                For j = 2 To arrCell.Count - 2
                                    Try
                                        Sensors(j - 2).Sensor_Value = Val(Trim(arrCell(j)))
                                        Sensors(j - 2).Sensor_LastUpdate = datCurDate
                                    Catch ex As Exception
                                        ' The value 99999 together with the 1900 date marks a
                                        ' sensor whose value could not be stored.
                                        Sensors(j - 2).Sensor_Value = 99999
                                        Sensors(j - 2).Sensor_LastUpdate = "1900/01/01 00:00:00"
                                    End Try
                                    lngLines += 1
                                Next
                            Else
                                Return -2
                            End If
                        End If
                        ' Stops after the first DATA.AEL, so no other file is examined once it has
                        ' been handled.
                        Exit For
                    Catch ex As Exception
                        ' Any failure reading or parsing the file marks every sensor with the
                        ' 99999 sentinel and the 1900 date.
                        For i = 0 To Sensors.Count - 1
                            Sensors(i).Sensor_Value = 99999
                            Sensors(i).Sensor_LastUpdate = "1900/01/01 00:00:00"
                        Next
                    End Try
                End If
            Next
            WriteLogs("sen_update_counter:" & lngLines & " LAT:" & Val(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT")), "Info")
            ' The position is added only when at least one value was stored. The second-to-last
            ' sensor gets LAT and the last gets LONG, and both copy Sensors(0)'s timestamp. Val
            ' turns the configured text into a number, giving 0 for text that does not start with
            ' a digit.
            If lngLines > 0 Then
                Sensors(Sensors.Count - 2).Sensor_Value = Val(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT"))
                Sensors(Sensors.Count - 2).Sensor_LastUpdate = Sensors(0).Sensor_LastUpdate
                lngLines = lngLines + 1
                Sensors(Sensors.Count - 1).Sensor_Value = Val(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LONG"))
                Sensors(Sensors.Count - 1).Sensor_LastUpdate = Sensors(0).Sensor_LastUpdate
                lngLines = lngLines + 1
            End If
            Return Sensors.Count
        Catch ex As Exception
            WriteLogs("AANDERAA_ReadParamValue(): " & ex.Message, "Error_Log")
        End Try
        Return Sensors.Count
    End Function

    'this function convert degree to degree/minutes/seconds
    Public Function DD2DMS(ByVal DD As Single) As String
        'example to convert 43.7836 to 43.4701
        'answers will be 43′ and 4701″
        'Then, minutes = 60 × 0.7836 = 47.016
        'Then, the seconds = 60 × 0.016 = 0.96, appro. 1″
        Dim DegreeDD As Integer
        Dim MinutesDD As Integer
        Dim SecondsDD As Integer
        Dim rDD As Double
        Dim tmpDD As Single
        ' Works on the absolute value and prepends the sign at the end, so -12.5 yields -12.3000
        ' rather than a negative degree with positive minutes.
        rDD = Math.Abs(DD)
        DegreeDD = Int(rDD)
        ' Int truncates, so each unit keeps only its whole part and the fraction, times 60, is
        ' carried down to the next unit.
        tmpDD = CSng(rDD - DegreeDD) * 60
        MinutesDD = Int(tmpDD)
        tmpDD = (tmpDD - MinutesDD) * 60
        SecondsDD = Int(tmpDD)
        tmpDD = tmpDD - SecondsDD
        ' Seconds are rounded half up, and the two carries below push 60 seconds into a minute and
        ' 60 minutes into a degree. Example: 10.99999 gives 59 minutes and about 59.97 seconds,
        ' which rounds to 60 and cascades to 11.0000.
        SecondsDD = SecondsDD + IIf(tmpDD >= 0.5, 1, 0)
        If SecondsDD >= 60 Then SecondsDD -= 60 : MinutesDD += 1
        If MinutesDD >= 60 Then MinutesDD -= 60 : DegreeDD += 1
        ' Minutes and seconds are packed as four digits after a dot, so 12.5 becomes 12.3000.
        ' Degrees use at least two digits, so 5.25 becomes 05.1500.
        Return IIf(DD < 0, "-", "") & Format(DegreeDD, "00") & "." & Format(MinutesDD, "00") & Format(SecondsDD, "00")
    End Function

    ''' <summary>
    ''' Appends one row to Logs for every line newer than LastReadout, in each file whose path
    ''' contains the channel's extension, and returns the number of rows added. The file columns
    ''' copied depend on ChannelName, and the row layout follows dataloggers(0).Sensors.
    ''' </summary>
    Public Function ReadLastLogFrom(ByVal DatawellPath As String, ByVal ChannelName As String, ByVal LastReadout As DateTime, ByVal Logs As List(Of String))
        Dim strLines As String
        Dim str_File As String
        Dim arrLines() As String
        Dim arrCell() As String
        Dim lngFoundRecords As Long
        Dim newChannelName As String = ChannelName.ToUpper
        Dim selectedChannel As String
        Dim selectedExt As String

        ' Only T_SEA, T_AV and LATITUDE are mapped. For any other name, selectedExt stays Nothing,
        ' the Contains call below throws, and the outer Catch returns 0.
        Select Case newChannelName
            Case "T_SEA"
                selectedChannel = ChannelName.ToUpper
                selectedExt = ".HIS"
            Case "T_AV"
                selectedChannel = ChannelName.ToUpper
                selectedExt = ".HIW"
            Case "LATITUDE"
                selectedChannel = ChannelName.ToUpper
                selectedExt = "GPS.TXT"
        End Select

        Try
            For Each file_name As String In System.IO.Directory.GetFiles(DatawellPath)
                ' Every matching file is read, not only the newest. The LastReadout comparison is
                ' what keeps lines that were already seen out of Logs.
                If file_name.ToUpper.Contains(selectedExt) Then
                    Try
                        Dim sr As System.IO.StreamReader
                        sr = New StreamReader(file_name)
                        Try
                            str_File = sr.ReadToEnd
                        Finally
                            sr.Close()
                        End Try
                        arrLines = Split(str_File, vbNewLine)
                        ' Stops one short of the last element, which is the empty piece after a
                        ' final newline when the file ends with one.
                        For i = 0 To arrLines.Count - 2
                          Try
                            Dim strLine As String
                            Dim new_LastUpdate As DateTime
                            strLine = arrLines(i)

                            If selectedExt = "GPS.TXT" Then
                                ' Replace makes a single pass, so a double space becomes one, but
                                ' four spaces still leave two and produce an empty cell.
                                strLine = strLine.Replace("  ", " ")
                                arrCell = Split(strLine, " ")
                            Else
                                arrCell = Split(strLine, ",")
                            End If

                            ' The first 19 characters hold the timestamp. A T separator becomes a
                            ' space before the implicit String-to-DateTime conversion, which
                            ' follows the current culture. A line that fails to convert is logged
                            ' and skipped.
                            new_LastUpdate = strLine.Substring(0, 19).Replace("T", " ")
                            Dim minutest As Long = 0
                            Try
                                ' MIN-TUNE shifts each timestamp by whole minutes; for example, 60
                                ' turns a 10:00:00 reading into 11:00:00. The value is fetched for
                                ' every line and falls back to 0 when it cannot be read as a
                                ' number.
                                minutest = CA.GetConfigItem("Software\Lordabex\AWS\Config", "MIN-TUNE")
                            Catch ex As Exception
                                minutest = 0
                            End Try
                            new_LastUpdate = new_LastUpdate.AddMinutes(minutest)

                            ' The comparison happens after the shift, so LastReadout must be in
                            ' the same shifted time base as the rows produced earlier.
                            If new_LastUpdate > LastReadout Then
                                Dim str_New_Data As String
                                ' A custom DateTime format copies the spaces literally. This gives
                                ' a 25-character date column (10 + 15) and a 25-character time
                                ' column (8 + 17), matching the 25-wide value columns.
                                str_New_Data = new_LastUpdate.ToString("yyyy/MM/dd" & Space(15)) & new_LastUpdate.ToString("HH:mm:ss" & Space(17))
                                ' Walks the sensor list so the row lines up with it. Unmatched
                                ' sensors get 25 blanks, and the matching sensor gets two values,
                                ' the second filling the following sensor's column.
                                For j = 0 To dataloggers(0).Sensors.Count - 1
                                    If dataloggers(0).Sensors(j).Sensor_Name.ToUpper = selectedChannel Then
                                        If selectedExt = ".HIS" Then
                                            ' A value longer than 25 characters makes Space
                                            ' negative and throws. That line is then skipped.
                                            str_New_Data = str_New_Data & Val(arrCell(17)) & Space(25 - Len(Val(arrCell(17)).ToString)) & Val(arrCell(2)) & Space(25 - Len(Val(arrCell(2)).ToString))
                                            ' Changing the For variable in VB advances the loop,
                                            ' so the following sensor, whose column was just
                                            ' filled, is not padded again.
                                            j = j + 1
                                        ElseIf selectedExt = ".HIW" Then
                                            str_New_Data = str_New_Data & Val(arrCell(9)) & Space(25 - Len(Val(arrCell(9)).ToString)) & Val(arrCell(8)) & Space(25 - Len(Val(arrCell(8)).ToString))
                                            j = j + 1
                                        ElseIf selectedExt = "GPS.TXT" Then
                                            ' GPS lines are split on spaces, and cells 2 and 3 are
                                            ' written in that order.
                                            str_New_Data = str_New_Data & Val(arrCell(2)) & Space(25 - Len(Val(arrCell(2)).ToString)) & Val(arrCell(3)) & Space(25 - Len(Val(arrCell(3)).ToString))
                                            j = j + 1
                                        End If
                                    Else
                                        str_New_Data = str_New_Data & Space(25)
                                    End If
                                Next
                                Logs.Add(str_New_Data)
                                lngFoundRecords += 1
                            End If
                          Catch ex As Exception
                            ' Errors are caught per line, so one bad line is logged and the rest
                            ' of the file is still read.
                            WriteLogs("ReadLastLogFrom: " & ex.Message, "Error_Log")
                          End Try
                        Next
                    Catch ex As Exception
                        WriteLogs("ReadLastLogFrom: " & ex.Message, "Error_Log")
                    End Try
                End If
            Next
            Return lngFoundRecords
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Appends a row for every data line in each matching file and returns the total added. Unlike
    ''' ReadLastLogFrom, it has no cutoff time and relies on the rename below to avoid reading a
    ''' file twice.
    ''' </summary>
    Public Function OCEANOR_ReadLastLogFrom(ByVal OceanorPath As String, ByVal Logs As List(Of String))
        Dim strLines As String
        Dim str_File As String
        Dim arrLines() As String
        Dim arrCell() As String
        Dim newDate As DateTime
        Dim lngFoundRecords As Long

        Try
            For Each file_name As String In System.IO.Directory.GetFiles(OceanorPath)
                ' Each ? matches one character, so exactly 12 characters must sit between OCEANOR-
                ' and .TXT. A file renamed to .READ no longer matches.
                If file_name.ToUpper Like "*OCEANOR-????????????.TXT" Then
                    ' Records the running total so the rename test can tell whether this file
                    ' itself added rows.
                    Dim FileStart As Long = lngFoundRecords
                    Try
                        Dim sr As System.IO.StreamReader
                        sr = New StreamReader(file_name)
                        Try
                            str_File = sr.ReadToEnd
                        Finally
                            sr.Close()
                        End Try
                        WriteLogs("File has been read.", "Info")
                        arrLines = Split(str_File, vbNewLine)
                        WriteLogs("Line Count:" & arrLines.Count, "Info")

                        ' The first eight lines (indexes 0 to 7) are skipped, and blank lines are
                        ' ignored.
                        For i = 8 To arrLines.Count - 1
                            Dim strLine As String
                            strLine = arrLines(i)
                            If strLine.Trim = "" Then Continue For
                            Dim new_LastUpdate As DateTime
                            Try
                                ' The first 20 characters hold the timestamp. If they cannot be
                                ' converted, the row still goes out, dated 1900/01/01 00:00:00.
                                new_LastUpdate = Trim(strLine.Substring(0, 20))
                                Dim minutest As Long = 0
                                Try
                                    minutest = CA.GetConfigItem("Software\Lordabex\AWS\Config", "MIN-TUNE")
                                Catch ex As Exception
                                    minutest = 0
                                End Try
                                new_LastUpdate = new_LastUpdate.AddMinutes(minutest)
                            Catch ex As Exception
                                new_LastUpdate = "1900/01/01 00:00:00"
                            End Try
                            Dim str_New_Data As String

                            Try
                                str_New_Data = new_LastUpdate.ToString("yyyy/MM/dd" & Space(15)) & new_LastUpdate.ToString("HH:mm:ss" & Space(17))
                                ' After the timestamp, the rest of the line is read as a sequence
                                ' of 12-character value fields.
                                strLine = strLine.Substring(20)

                            Catch ex As Exception
                                WriteLogs("34220: " & ex.Message, "Error_Log")
                            End Try
                            Try
                                Dim sensorValue As Single
                                ' strLine.Count is its character count, so l steps through 0, 12,
                                ' 24 and so on. Example: a 30-character remainder gives two
                                ' values. At l = 24, Substring runs past the end and throws, which
                                ' adds a column of 20 spaces plus 99999, 25 wide.
                                For l = 0 To strLine.Count - 1 Step 12
                                    Try
                                        sensorValue = Val(Trim(strLine.Substring(l, 12)))
                                        ' sensorValue is a Single, so ToString may show fewer
                                        ' digits than the file held. The padding keeps each column
                                        ' 25 wide.
                                        str_New_Data = str_New_Data & sensorValue.ToString & Space(25 - sensorValue.ToString.Length)
                                    Catch ex As Exception
                                        str_New_Data = str_New_Data & Space(20) & "99999"
                                    End Try
                                Next
                            Catch ex As Exception
                                WriteLogs("34221: " & ex.Message, "Error_Log")
                            End Try
                            Try
                                ' The configured LAT and LONG become the last two columns of every
                                ' row. They are used as returned, without Val.
                                str_New_Data = str_New_Data & CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT").ToString & Space(25 - CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT").ToString.Length)
                                str_New_Data = str_New_Data & CA.GetConfigItem("Software\Lordabex\AWS\Config", "LONG").ToString & Space(25 - CA.GetConfigItem("Software\Lordabex\AWS\Config", "LONG").ToString.Length)
                            Catch ex As Exception
                                WriteLogs("34222: " & ex.Message, "Error_Log")
                            End Try
                            WriteLogs(str_New_Data, "Info")
                            Logs.Add(str_New_Data)
                            lngFoundRecords += 1
                        Next
                    Catch ex As Exception
                        WriteLogs("3422: " & ex.Message, "Error_Log")
                    End Try
                    ' Only an OCEANOR file that gave records is renamed to .READ, which keeps it
                    ' from matching the pattern on the next pass.
                    If lngFoundRecords > FileStart Then
                        Try
                            ' The whole path is uppercased before .TXT is replaced, so the new
                            ' name is the uppercase form of the old one ending in .READ.
                            Rename(file_name, file_name.ToUpper.Replace(".TXT", ".READ"))
                        Catch ex As Exception
                            WriteLogs("3423: " & ex.Message, "Error_Log")
                        End Try
                    End If
                End If
            Next
            Return lngFoundRecords
        Catch ex As Exception
            WriteLogs("3424: " & ex.Message, "Error_Log")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Appends one row per line of DATA.AEL, with no cutoff time, and returns the number of rows
    ''' added. The rename below is what stops the same lines from being read again.
    ''' </summary>
    Public Function AANDERAA_ReadLastLogFrom(ByVal AANDERAAPath As String, ByVal Logs As List(Of String))
        Dim strLines As String
        Dim str_AEM_File As String
        Dim arrLines() As String
        Dim arrCell() As String
        Dim newDate As DateTime
        Dim lngFoundRecords As Long

        Try
            For Each file_name As String In System.IO.Directory.GetFiles(AANDERAAPath)
                If file_name.ToUpper Like "*\DATA.AEL" Then
                    Try
                        Dim sr As System.IO.StreamReader
                        sr = New StreamReader(file_name)
                        Try
                            str_AEM_File = sr.ReadToEnd
                        Finally
                            sr.Close()
                        End Try
                        arrLines = Split(str_AEM_File, vbNewLine)
                        ' The last element is skipped because it is the empty piece after a final
                        ' newline.
                        For i = 0 To arrLines.Count - 2
                            Dim strLine As String
                            strLine = arrLines(i)

                            Dim strNewData As String = ""
                            arrCell = Split(strLine, " ")
                            For j = 0 To arrCell.Count - 1
                                If Not Trim(arrCell(j)) = "" Then
                                    strNewData = strNewData & Trim(arrCell(j)) & " "
                                End If
                            Next

                            arrCell = Split(strNewData, " ")
                            Dim new_LastUpdate As DateTime
                            Try
                                ' The first two tokens, date and time, are joined and converted to
                                ' DateTime. If the conversion fails, the row is dated 1900/01/01
                                ' 00:00:00 instead of being dropped.
                                new_LastUpdate = Trim(arrCell(0)) & " " & Trim(arrCell(1))
                                Dim minutest As Long = 0
                                Try
                                    minutest = CA.GetConfigItem("Software\Lordabex\AWS\Config", "MIN-TUNE")
                                Catch ex As Exception
                                    minutest = 0
                                End Try
                                new_LastUpdate = new_LastUpdate.AddMinutes(minutest)
                            Catch ex As Exception
                                new_LastUpdate = "1900/01/01 00:00:00"
                            End Try
                            Dim str_New_Data As String
                            Dim sensorValue As Single
                            str_New_Data = new_LastUpdate.ToString("yyyy/MM/dd" & Space(15)) & new_LastUpdate.ToString("HH:mm:ss" & Space(17))
                            ' Uses the same token indexes as AANDERAA_ReadParamValue: from 2 up to
                            ' the last real token, leaving out the empty element after the
                            ' trailing space. If a value's text exceeds 25 characters, Space gets
                            ' a negative count and throws, and the Catch writes a 99999 column
                            ' instead.
                            For j = 2 To arrCell.Count - 2
                                Try
                                    sensorValue = Val(Trim(arrCell(j)))
                                    str_New_Data = str_New_Data & sensorValue.ToString & Space(25 - sensorValue.ToString.Length)
                                Catch ex As Exception
                                    str_New_Data = str_New_Data & Space(20) & "99999"
                                End Try
                            Next
                            ' These two appends have no Catch of their own, unlike the OCEANOR
                            ' reader. A failure here ends the rest of the file through the Catch
                            ' around the whole file.
                            str_New_Data = str_New_Data & CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT").ToString & Space(25 - CA.GetConfigItem("Software\Lordabex\AWS\Config", "LAT").ToString.Length)
                            str_New_Data = str_New_Data & CA.GetConfigItem("Software\Lordabex\AWS\Config", "LONG").ToString & Space(25 - CA.GetConfigItem("Software\Lordabex\AWS\Config", "LONG").ToString.Length)
                            WriteLogs(str_New_Data, "Info")
                            Logs.Add(str_New_Data)
                            lngFoundRecords += 1
                        Next
                    Catch ex As Exception
                        WriteLogs("4422: " & ex.Message, "Error_Log")
                    End Try
                End If
                Try
                    ' Renames the file to DATA_ plus the current time to the second, in the form
                    ' DATA_yyyyMMddHHmmss.AEL. Both this method and AANDERAA_ReadParamValue match
                    ' only DATA.AEL, so neither sees the file again.
                    Rename(file_name, file_name.ToUpper.Replace("DATA.AEL", "DATA_" & Now.ToString("yyyyMMddHHmmss") & ".AEL"))
                Catch ex As Exception
                    WriteLogs("4423: " & ex.Message, "Error_Log")
                End Try
            Next
            Return lngFoundRecords
        Catch ex As Exception
            WriteLogs("4424: " & ex.Message, "Error_Log")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes each character's Asc code left-aligned in a 4-character column; for example, "A1"
    ''' becomes "65  49  ".
    ''' </summary>
    Public Function AsciiString(ByVal strin As String) As String
        Dim stra As String = ""
        For Each ch As Char In strin
            stra = stra & Asc(ch).ToString.Trim & StrDup(4 - Asc(ch).ToString.Trim.Length, " ")
        Next
        Return stra
    End Function
    ''' <summary>
    ''' Codes 32 to 40 give 0 to 8 directly. Codes 41 to 46 give 16, doubling up to 512, so 43 gives
    ''' 64. Every other byte, including those below 32, gives 1024.
    ''' </summary>
    Public Function Get_Length(ByVal Code As Byte) As Integer
        Select Case Code
            Case 32
                Return 0
            Case 33
                Return 1
            Case 34
                Return 2
            Case 35
                Return 3
            Case 36
                Return 4
            Case 37
                Return 5
            Case 38
                Return 6
            Case 39
                Return 7
            Case 40
                Return 8
            Case 41
                Return 16
            Case 42
                Return 32
            Case 43
                Return 64
            Case 44
                Return 128
            Case 45
                Return 256
            Case 46
                Return 512
            Case Else
                Return 1024
        End Select
    End Function
    ''' <summary>
    ''' Builds a new list of eight zero bytes on each call, so a caller may change it without
    ''' affecting later calls.
    ''' </summary>
    Public Function WakeUp_Tropos() As List(Of Byte)
        Dim Packet As New List(Of Byte)
        Packet.AddRange({&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0})
        Return Packet
    End Function
End Class
