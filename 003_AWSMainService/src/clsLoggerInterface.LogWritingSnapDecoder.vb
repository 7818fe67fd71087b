' Writes service log lines to a dated text file under the configured logging path and, separately,
' to a database log table through a stored procedure, plus helpers for serial-port messaging. File
' writes are serialized by the busy_logfile flag: a caller claims it under logLock, spins with
' DoEvents while it is taken, and clears it in a Finally block. IsConnected sends Encoder over
' SPort and waits on the shared fields Buff_Ready, Waiting_timeout and s_bytes, then hands the
' received bytes to Decoder. SensorID2Name, CheckSumGen and Get_Numeric_Part are pure string
' helpers.
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms

Partial Public Class clsLoggerInterface
    ''' <summary>
    ''' Held only for the test-and-set of busy_logfile; the file write itself runs outside the lock
    ''' and is protected by the flag alone.
    ''' </summary>
    Private ReadOnly logLock As New Object

    ''' <summary>
    ''' Defaults the type to "Info", so the entry also goes to the database when event logging is
    ''' enabled.
    ''' </summary>
    Sub WriteLogs(ByVal log As String)
        WriteLogs(log, "Info")
    End Sub

    ''' <summary>
    ''' File output depends on MAINLoggingEnabled, while the database insert is attempted
    ''' regardless; passing "-" as the type limits the entry to the file.
    ''' </summary>
    Sub WriteLogs(ByVal log As String, ByVal LOGTYPENAME As String)
        If (CA.GetConfigItem("Software\Lordabex\AWS\Config", "MAINLoggingEnabled") = True) Then
            ' Spins until this caller claims the flag; DoEvents keeps the message loop running so
            ' other handlers on the same thread can finish and release it.
            Do
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                Application.DoEvents()
            Loop

            ' The date folder is appended directly to LoggingPath with no separator added, so the
            ' configured path has to end with one.
            Dim strDateTime = Format(Now, "yyyyMMdd")
            Try
                If Not Directory.Exists(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDateTime) Then
                    Directory.CreateDirectory(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDateTime)
                End If
                ' Opened in append mode for every call and closed right after, so each entry is on
                ' disk before the flag is released.
                Dim objWriter As New System.IO.StreamWriter(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDateTime & "\AWS_Main_Service_Port_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                objWriter.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                objWriter.Close()
            Catch e As Exception
                ' A failed write is reported to a sibling error file instead; anything failing
                ' there is swallowed so logging never throws to the caller.
                Try
                    Dim objWriter_Err As New System.IO.StreamWriter(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDateTime & "\AWS_Main_Service_Port_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    objWriter_Err.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & "AWS_Main_Service_Port: " & e.Message, "Error_Log")
                    objWriter_Err.Close()
                Catch exx As Exception

                End Try
            Finally
                ' Cleared even when the write fails, otherwise every later caller would spin
                ' forever.
                busy_logfile = False
            End Try
        End If
        'Below code used for save event log into obp database
        Try
            ' Runs whether or not file logging happened; database errors are swallowed here and
            ' inside the insert.
            If (LOGTYPENAME <> "-") Then
                Call usp_tblLogs_Insert(CA.GetConfigItem("Software\Lordabex\AWS\Config", "WMOCode"), "AWS_Main_Service", "AWS_Main_Service_Port", Now.ToString("yyyy/MM/dd HH:mm:ss"), LOGTYPENAME, log)
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Does nothing unless EVENTLOGMAINSERVICE is set. The connection string comes from the
    ''' registry through GetRegKey, a CommandTimeout of 0 lets the call wait without limit, and all
    ''' failures are swallowed with the command and connection disposed in Finally.
    ''' </summary>
    Public Sub usp_tblLogs_Insert(ByVal WMOcode As String, ByVal ComponentName As String, ByVal LogSubjectName As String, ByVal strDateTime As String, ByVal LogTypeName As String, ByVal Description As String)

        Try
            If (CA.GetConfigItem("Software\Lordabex\AWS\Config", "EVENTLOGMAINSERVICE") = True) Then
                Dim cmd As New SqlCommand()
                Dim con As New SqlConnection()
                Try
                    con.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "OBSDBConnectionString")
                    cmd.Connection = con
                    cmd.CommandType = System.Data.CommandType.StoredProcedure
                    cmd.CommandTimeout = 0
                    con.Open()
                    cmd.CommandText = "usp_tblLogs_Insert"
                    cmd.Parameters.AddWithValue("@WMOCode", WMOcode)
                    cmd.Parameters.AddWithValue("@DateTime", strDateTime)
                    cmd.Parameters.AddWithValue("@ComponentName", ComponentName)
                    cmd.Parameters.AddWithValue("@LogSubjectName", LogSubjectName)
                    cmd.Parameters.AddWithValue("@LogTypeName", LogTypeName)
                    cmd.Parameters.AddWithValue("@Description", Description)
                    cmd.ExecuteNonQuery()
                    con.Close()
                Catch ex As Exception
                Finally
                    cmd.Dispose()
                    con.Dispose()
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads from HKEY_LOCAL_MACHINE and returns an untyped Object: the stored value, or "" when
    ''' the key, value or read is missing or fails.
    ''' </summary>
    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String)
        Dim result As Object
        Try
            Dim oreg As Microsoft.Win32.RegistryKey
            Dim regKey As Microsoft.Win32.RegistryKey
            oreg = Microsoft.Win32.Registry.LocalMachine
            ' The key is opened read-only. A missing key or value yields "" instead of an error.
            regKey = oreg.OpenSubKey(KeyAddress, False)
            result = regKey.GetValue(DataName)
            If result Is Nothing Then result = ""
            regKey.Close()
            oreg.Close()
        Catch ex As Exception
            result = ""
        End Try
        Return result
    End Function

    ''' <summary>
    ''' With ShowDatetime False the text is written with Write, so there is no timestamp and no line
    ''' break, letting callers build one line over several calls. Unlike the two-argument overload,
    ''' the database insert here has no "-" check.
    ''' </summary>
    Sub WriteLogs(ByVal log As String, ByVal ShowDatetime As Boolean, ByVal LOGTYPENAME As String)
        If (CA.GetConfigItem("Software\Lordabex\AWS\Config", "MAINLoggingEnabled") = True) Then
            Do
                SyncLock logLock
                    If Not busy_logfile Then busy_logfile = True : Exit Do
                End SyncLock
                Application.DoEvents()
            Loop

            Dim strDateTime = Format(Now, "yyyyMMdd")
            Try
                If Not Directory.Exists(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDateTime) Then
                    Directory.CreateDirectory(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDateTime)
                End If
                Dim objWriter As New System.IO.StreamWriter(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDateTime & "\AWS_Main_Service_Port_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                If (ShowDatetime) Then
                    objWriter.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                Else
                    objWriter.Write(log)
                End If
                objWriter.Close()
            Catch e As Exception
                Try
                    Dim objWriter_Err As New System.IO.StreamWriter(CA.GetConfigItem("Software\Lordabex\AWS\Config", "LoggingPath") & strDateTime & "\AWS_Main_Service_Port_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    If (ShowDatetime) Then
                        objWriter_Err.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & "AWS_Main_Service_Port: " & e.Message, "Error_Log")
                    Else
                        ' Without timestamps the error file gets only the exception message.
                        objWriter_Err.WriteLine(e.Message)
                    End If
                    objWriter_Err.Close()
                Catch exx As Exception

                End Try
            Finally
                busy_logfile = False
            End Try
        End If
        Try
            Call usp_tblLogs_Insert(CA.GetConfigItem("Software\Lordabex\AWS\Config", "WMOCode"), "AWS_Main_Service", "AWS_Main_Service_Port", Now.ToString("yyyy/MM/dd HH:mm:ss"), LOGTYPENAME, log)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' IDs are matched as exact strings; anything not listed, including different letter case such
    ''' as "1c", returns "???".
    ''' </summary>
    Public Function SensorID2Name(ByVal SID As String) As String
        Dim Sensor As String
        Select Case SID
            Case "92", "93", "94", "99"
                Sensor = "Temperature"
            Case "10", "11", "12", "14", "16", "17", "18", "19", "1C", "1F", "25", "CE", "E1", "15", "3B"
                Sensor = "Wind Speed"
            Case "27", "28", "29", "2A", "2B", "2C", "CF", "E0", "FC"
                Sensor = "Wind Direction"
            Case "30", "31", "32", "36"
                Sensor = "Precipitation"
            Case "80", "83"
                Sensor = "Rel. Humidity"
            Case "40", "41", "42", "48"
                Sensor = "Radiation"
            Case "A0", "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "B6", "B7", "AF"
                Sensor = "Air Pressure"
            Case "61", "64"
                Sensor = "Battery Volt."
            Case "62", "65"
                Sensor = "Battery Curr."
            Case "35", "37", "38"
                Sensor = "Evaporation"
            Case "9A"
                Sensor = "Dry Bulb"
            Case "9B"
                Sensor = "Wet Bulb"
            Case "87"
                Sensor = "Soil Moisture"
            Case Else
                Sensor = "???"
        End Select
        Return Sensor
    End Function

    ''' <summary>
    ''' XORs the Asc codes of all characters and formats the total as decimal padded to three
    ''' digits, e.g. "AB" gives 65 Xor 66 = 3, returned as "003"; an empty string gives "000".
    ''' </summary>
    Public Function CheckSumGen(ByVal strIn As String) As String

        Dim lngTotal As Long = 0
        Dim i As Long

        'exact Or function will be done binary
        For i = 1 To Len(strIn)
            lngTotal = lngTotal Xor Asc(Mid(strIn, i, 1))
        Next i

        Return Format(lngTotal, "00#")

    End Function

    ''' <summary>
    ''' Sends one character per Write and calls delay_ms(300) after each one, the last included.
    ''' </summary>
    Sub write_slow(ByVal strIn As String)

        Dim i As Long

        For i = 1 To Len(strIn)

            SPort.Write(Mid(strIn, i, 1))

            delay_ms(300)

        Next i

    End Sub

    ''' <summary>
    ''' Returns everything up to and including the last character IsNumeric accepts, e.g. "12.5mm"
    ''' stops at "5" (position 4) and returns "12.5"; with no digit, numBreak stays 0 and the result
    ''' is "".
    ''' </summary>
    Public Function Get_Numeric_Part(ByVal strIn As String) As String

        Dim i As Long
        Dim numBreak As Long

        For i = strIn.Length To 1 Step -1
            If IsNumeric(Mid(strIn, i, 1)) Then
                numBreak = i
                Exit For
            End If
        Next i

        Get_Numeric_Part = Mid(strIn, 1, numBreak)

    End Function

    ''' <summary>
    ''' Makes up to three attempts. Each waits until Buff_Ready or Waiting_timeout turns True; the
    ''' loop itself never sets them, so it depends on the timer and receive handling running during
    ''' DoEvents. On a reply, the second SAB1 entry of the decoded frame becomes _DeviceID.
    ''' </summary>
    Function IsConnected() As Boolean
        Dim cnt As Byte

        For cnt = 1 To 3

            Thread.Sleep(50) 'ms
            ' Flags and LastIndex are reset before the timer is armed and the request sent, so
            ' leftovers from an earlier attempt cannot end this wait and a fast reply is not
            ' discarded.
            Waiting_timeout = False
            tmrWaitingTimeout.Interval = 4000
            Buff_Ready = False
            LastIndex = 0

            tmrWaitingTimeout.Enabled = True

            SPort.Write(Encoder, 0, Encoder.Length)

            While Not Waiting_timeout And Not Buff_Ready
                Application.DoEvents()
            End While

            If Buff_Ready = True Then
                Dim SNP As SNAP = Decoder(s_bytes)
                _DeviceID = SNP.SAB1(1)
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Reads a fixed layout: bytes 0–2 are header fields, bytes 3–4 and 5–6 go in order to Set_DAB1
    ''' and Set_SAB1, and the last byte is the checksum. The input needs at least 7 bytes, or
    ''' indexing throws.
    ''' </summary>
    Function Decoder(ByVal Inp() As Byte) As SNAP
        Dim ndx_ As Integer
        Dim msg As New SNAP

        msg.SYNC = Inp(0)
        msg.HDB2 = Inp(1)
        msg.HDB1 = Inp(2)
        msg.Set_DAB1(Inp(3))
        msg.Set_DAB1(Inp(4))
        msg.Set_SAB1(Inp(5))
        msg.Set_SAB1(Inp(6))

        ' Data bytes are fed from the end backwards, e.g. a 10-byte frame passes index 8 then 7;
        ' with 8 bytes or fewer the loop does not run.
        For ndx_ = Inp.Length - 2 To 7 Step -1
            msg.Set_DB1(Inp(ndx_))
        Next

        msg.Check_Sum = Inp(Inp.Length - 1) ' check sum 

        Return msg

    End Function

End Class
