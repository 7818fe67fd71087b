' Reads buoy data files from a directory and turns their lines into fixed-width text rows, one
' 25-character column per value, appended to a caller's list. The file also declares the record
' types and helpers used for loggers, sensors and Tropos devices. ReadLastLogFrom picks files by a
' name fragment chosen from the channel, keeps only lines newer than the last readout, and lays
' out its columns by the sensor list of dataloggers(0). OCEANOR_ReadLastLogFrom turns every data
' line of the matching files into a row, then renames each file that gave rows so it no longer
' matches. Both shift timestamps by the MIN-TUNE minutes from CA.GetConfigItem, and both send
' per-line and per-file errors to WriteLogs.
Option Compare Text
Option Explicit On
Imports System.IO

Partial Public Class clsLoggerInterface

    ''' <summary>
    ''' One sensor's entry. ReadLastLogFrom compares the upper-cased Sensor_Name with the channel
    ''' name, and the entry's position in the list decides which 25-character column it fills.
    ''' </summary>
    Class SEN
        Public Sensor_Name, Sensor_Alias, Sensor_Unit As String
        Public Sensor_Value As Single
        Public Sensor_LastUpdate As DateTime
    End Class
    ''' <summary>
    ''' Sensors starts as an empty list for each instance. Its order is the column order of the rows
    ''' that ReadLastLogFrom builds from the first logger in dataloggers.
    ''' </summary>
    Public Class LOGGER
        Public Logger_ID As String
        Public Logger_Protocol As Long
        Public Logger_Name, Logger_Vendor, Logger_Model, Logger_SN As String
        Public Logger_ChannelNo As Byte
        Public HW_VER, SW_VER As String
        Public Sensors As New List(Of SEN)
        Public AverageTime As Long
        Public LastUpdate As DateTime
    End Class

    ''' <summary>
    ''' Returns the count of rows added to Logs, or 0 if the directory cannot be listed. With no As
    ''' clause, the count comes back as Object.
    ''' </summary>
    Public Function ReadLastLogFrom(ByVal DatawellPath As String, ByVal ChannelName As String, ByVal LastReadout As DateTime, ByVal Logs As List(Of String))

        Dim ColName_1, ColName_2 As String
        Dim Number_of_Read_Values As Long


        ' Only these three names set the column names. Any other channel leaves ColName_2 as
        ' Nothing, so Contains throws below and the outer handler returns 0.
        Select Case ChannelName.ToUpper
            Case "T_SEA"
                ColName_1 = ChannelName.ToUpper
                ColName_2 = ".HIS"
            Case "T_AV"
                ColName_1 = ChannelName.ToUpper
                ColName_2 = ".HIW"
            Case "LATITUDE"
                ColName_1 = ChannelName.ToUpper
                ColName_2 = "GPS.TXT"
        End Select

        Try
            Dim files() As String = System.IO.Directory.GetFiles(DatawellPath)
            Dim I As Long
            Dim J As Integer
            Dim Str1 As StreamReader
            Dim TMPRes, Tmp, SnsParts(), TmpAllRes As String
            Dim TMPTIME As DateTime

            For I = 0 To files.Count - 1
                ' Each matching file is read whole on every call, and only the LastReadout check
                ' below keeps old lines out.
                If files(I).ToUpper.Contains(ColName_2) Then
                    Try
                        Str1 = New StreamReader(files(I))
                        TMPRes = Str1.ReadToEnd()
                        Str1.Close()

                        Dim pars() As String = Split(TMPRes, vbNewLine)

                        ' Stops before the last element of the split, which is the empty piece
                        ' left by a trailing line break.
                        For J = 0 To pars.Count - 2
                          Try
                            Tmp = pars(J)
                            If ColName_2 = "GPS.TXT" Then
                                ' A single pass of Replace turns each pair of spaces into one, so
                                ' a run of three spaces still leaves an empty field and shifts the
                                ' field indexes used below.
                                Tmp = Tmp.Replace("  ", " ")
                                SnsParts = Split(Tmp, " ", , CompareMethod.Text)

                            Else
                                SnsParts = Split(Tmp, ",", , CompareMethod.Text)

                            End If
                            ' A line shorter than 19 characters, or with an unparsable time,
                            ' throws here. The error handler around the line then skips that line
                            ' only.
                            TMPTIME = CDate(Tmp.Substring(0, 19).Replace("T", " "))

                            ' Adjust the time deviation 

                            Dim DevAdj As Long
                            Try
                                ' This is read again for every line, and a missing or unreadable
                                ' MIN-TUNE item counts as no shift. Example: a MIN-TUNE of -30
                                ' moves a 12:00:00 stamp to 11:30:00 before the comparison with
                                ' LastReadout.
                                DevAdj = CA.GetConfigItem(RegPath, "MIN-TUNE")
                            Catch ex As Exception
                                DevAdj = 0
                            End Try
                            TMPTIME = TMPTIME.AddMinutes(DevAdj)

                            ' Reading
                            If TMPTIME > LastReadout Then
                                ' Each field is padded to 25 characters: the ten-character date
                                ' plus 15 spaces, and the eight-character time plus 17. In these
                                ' format strings the slash and colon are culture separators.
                                TmpAllRes = TMPTIME.ToString("yyyy/MM/dd" & Space(15)) & TMPTIME.ToString("HH:mm:ss" & Space(17))
                                ' Walks the first logger's sensors in order. A sensor that does
                                ' not match gets a blank 25-space column so the later columns stay
                                ' aligned.
                                For K As Integer = 0 To dataloggers(0).Sensors.Count - 1
                                    If dataloggers(0).Sensors.Item(K).Sensor_Name.ToUpper = ColName_1 Then
                                        If ColName_2 = ".HIS" Then
                                            ' A value longer than 25 characters makes Space throw,
                                            ' and that line is skipped.
                                            TmpAllRes &= Val(SnsParts(17)) & Space(25 - Len((Val(SnsParts(17))).ToString))
                                        ElseIf ColName_2 = ".HIW" Then
                                            ' Writes two columns, fields 9 and then 8 of the comma
                                            ' split, and K += 1 skips the next sensor because its
                                            ' column is already filled. Example: a value of 12.5
                                            ' becomes "12.5" plus 21 spaces.
                                            TmpAllRes &= Val(SnsParts(9)) & Space(25 - Len((Val(SnsParts(9))).ToString)) & Val(SnsParts(8)) & Space(25 - Len((Val(SnsParts(8))).ToString))
                                            K += 1
                                        ElseIf ColName_2 = "GPS.TXT" Then
                                            ' Space-split fields 2 and 3 fill this sensor's column
                                            ' and the next one, and K += 1 again skips that next
                                            ' sensor.
                                            TmpAllRes &= Val(SnsParts(2)) & Space(25 - Len((Val(SnsParts(2))).ToString)) & Val(SnsParts(3)) & Space(25 - Len((Val(SnsParts(3))).ToString))
                                            K += 1
                                        End If
                                    Else
                                        TmpAllRes &= Space(25)
                                    End If

                                Next
                                Logs.Add(TmpAllRes)
                                Number_of_Read_Values += 1
                            End If
                          Catch ex_ln As Exception
                            ' A failing line is logged and skipped, and the file's remaining lines
                            ' still run.
                            WriteLogs(ex_ln.Message)
                          End Try
                        Next

                    Catch ex As Exception
                        WriteLogs(ex.Message)
                    End Try

                Else

                End If
            Next

            Return Number_of_Read_Values

        Catch ex As Exception
            ' A failure to list the directory returns 0 without writing a log entry.
            Return 0
        End Try
    End Function '***** ReadLastLogFrom *****

    ' Reads all the logs from an Oceanor Logger. It reads each file entirely.
    Public Function OCEANOR_ReadLastLogFrom(ByVal OceanorPath As String, ByVal Logs As List(Of String))

        Dim ReadCounter As Long

        Try
            Dim files() As String = System.IO.Directory.GetFiles(OceanorPath)
            Dim I As Long
            Dim Str1 As StreamReader
            Dim TMPRes, Tmp, TmpAllRes As String
            Dim TMPTIME As DateTime
            Dim Data As Single
            Dim MinTune As Long
            Dim FileStart As Long
            For I = 0 To files.Count - 1
                ' Matches names that end in OCEANOR- plus exactly twelve characters and .TXT, so
                ' files already renamed to .READ no longer match. FileStart keeps the count from
                ' before this file so the rename below can tell whether it gave rows.
                If files(I).ToUpper Like "*OCEANOR-????????????.TXT" Then
                    FileStart = ReadCounter
                    Try
                        Str1 = New StreamReader(files(I))
                        TMPRes = Str1.ReadToEnd()
                        Str1.Close()

                        Dim pars() As String = Split(TMPRes, vbNewLine)

                        ' The first eight split lines are skipped as a header. Each later line
                        ' gives one row, and there is no LastReadout filter.
                        For J As Integer = 8 To pars.Count - 1
                            Tmp = pars(J)
                            Try
                                TMPTIME = CDate(Trim(Tmp.Substring(0, 20)))

                                ' Adjust the time deviation 

                                Try
                                    MinTune = CA.GetConfigItem(RegPath, "MIN-TUNE")
                                Catch ex As Exception
                                    MinTune = 0
                                End Try
                                TMPTIME = TMPTIME.AddMinutes(MinTune)
                            Catch ex As Exception
                                ' A line of 20 or more characters whose time will not parse still
                                ' gives a row, stamped with this fixed placeholder time.
                                TMPTIME = CDate("1900/01/01 00:00:00")
                            End Try

                            TmpAllRes = TMPTIME.ToString("yyyy/MM/dd" & Space(15)) & TMPTIME.ToString("HH:mm:ss" & Space(17))
                            ' A line shorter than 20 characters throws here into the file handler,
                            ' which stops reading this file. Rows added before that point are kept
                            ' and still count toward the rename.
                            Tmp = Tmp.Substring(20)
                            ' Cuts the rest of the line into 12-character fields. A final partial
                            ' field makes Substring throw and becomes 99999, right-aligned in 25
                            ' characters. Example: 30 characters left give fields at 0 and 12, and
                            ' the one at 24 becomes 99999.
                            For C As Long = 0 To Tmp.ToCharArray.Count - 1 Step 12 ' Assuming thet our samples are in 12 series
                                Try
                                    Data = Val(Trim(Tmp.Substring(C, 12)))
                                    TmpAllRes &= Data.ToString & Space(25 - Data.ToString.Length)
                                Catch ex As Exception
                                    TmpAllRes &= Space(20) & "99999"
                                End Try
                            Next
                            ' The configured LAT and LONG close every row as two more 25-character
                            ' columns.
                            TmpAllRes &= CA.GetConfigItem(RegPath, "LAT").ToString & Space(25 - CA.GetConfigItem(RegPath, "LAT").ToString.Length)
                            TmpAllRes &= CA.GetConfigItem(RegPath, "LONG").ToString & Space(25 - CA.GetConfigItem(RegPath, "LONG").ToString.Length)

                            ' Each row is written to WriteLogs as well as added to Logs.
                            WriteLogs(TmpAllRes)
                            Logs.Add(TmpAllRes)
                            ReadCounter += 1
                        Next
                    Catch ex_fl As Exception
                        WriteLogs("3422:" & ex_fl.Message)
                    End Try

                    ' Renaming to .READ stops the file matching the pattern on later calls. This
                    ' runs only for a matched file that gave rows, and the new name is the
                    ' upper-cased path.
                    If ReadCounter > FileStart Then
                        Try
                            Rename(files(I), files(I).ToUpper.Replace(".TXT", ".READ"))
                        Catch ex As Exception
                            WriteLogs("3423:" & ex.Message)
                        End Try
                    End If
                End If
            Next

            Return ReadCounter

        Catch ex As Exception
            WriteLogs("3424:" & ex.Message)
            Return 0
        End Try
    End Function '***** OCEANOR_ReadLastLogFrom *****


    ' Return the string of any chr in the ASCII code for the TS SMS
    Function AsciiString(ByVal strin As String) As String
        Dim MyAsc As String = ""
        For Each ch As Char In strin
            ' Each character becomes its Asc code, left-aligned in a four-character field.
            ' Example: "AB" gives "65  66  ".
            MyAsc &= Asc(ch).ToString.Trim & StrDup(4 - Asc(ch).ToString.Trim.Length, " ")
        Next

        Return MyAsc
    End Function


    ''' <summary>
    ''' Character codes named after ASCII control characters. DLMIT is 124, the vertical bar.
    ''' </summary>
    Enum LAMB
        STX = 2
        ACK = 6
        CR = 13
        esc = 27
        ETB = 23
        DLMIT = 124
    End Enum

    ''' <summary>
    ''' A value type, so copies of a Tropos logger's settings do not share changes.
    ''' </summary>
    Structure Logger_Tropos
        Dim DeviceID As Byte
        Dim SerialNumber As String
        Dim Frimware As String
        Dim ExtremeValues As Boolean
        Dim AverageTime As Long
        Dim Station As String
        Dim LoggerTime As DateTime
    End Structure
    Structure TPSSEN
        Dim Name As String
        Dim Type As String
        Dim Unit As String
        Dim Value As Single
        Dim OnlineTime As DateTime
    End Structure


    ''' <summary>
    ''' Codes &amp;H20 to &amp;H28 map directly to 0 to 8, and &amp;H29 to &amp;H2E double from 16
    ''' up to 512. Every other code, including those below &amp;H20, gives 1024. Example: &amp;H2B
    ''' gives &amp;H40, which is 64.
    ''' </summary>
    Function Get_Length(ByVal Code As Byte) As Integer
        Select Case Code
            Case &H20
                Return &H0
            Case &H21
                Return &H1
            Case &H22
                Return &H2
            Case &H23
                Return &H3
            Case &H24
                Return &H4
            Case &H25
                Return &H5
            Case &H26
                Return &H6
            Case &H27
                Return &H7
            Case &H28
                Return &H8
            Case &H29
                Return &H10
            Case &H2A
                Return &H20
            Case &H2B
                Return &H40
            Case &H2C
                Return &H80
            Case &H2D
                Return &H100
            Case &H2E
                Return &H200
            Case Else
                Return &H400
        End Select

    End Function


    ''' <summary>
    ''' Builds a new list of eight zero bytes on each call, so a caller's change does not carry over
    ''' to later calls.
    ''' </summary>
    Function WakeUp_Tropos() As List(Of Byte)
        WakeUp_Tropos = New List(Of Byte)
        WakeUp_Tropos.AddRange(New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0})
    End Function
End Class
