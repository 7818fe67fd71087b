' Supplies the logger interface with its record types and event signatures. It also holds two
' serial commands, one that sets a log pointer from a date and one that fetches the next log.
' Fixed lookups map a sensor ID to a name or to a 1-or-2 category, and a month number to a name.
' Both commands run the same cycle: build a payload, encode it into TempSendArray, reset the timer
' and flags, write it to SPort, then spin until Buff_Ready or Waiting_timeout changes. They share
' class-wide state and each clears Buff_Ready on entry, so one call should finish before the next
' starts.
Imports System.Threading
Imports System.IO.Ports
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Partial Public Class clsLoggerInterface


    Public Structure Logger_Tropos
        Dim DeviceID As Byte
        Dim SerialNumber As String
        Dim Frimware As String
        Dim ExtremeValues As Boolean
        Dim AverageTime As Long
        Dim Station As String
        Dim LoggerTime As Date
    End Structure
    Public Structure TPSSEN
        Dim Name As String
        Dim Type As String
        Dim Unit As String
        Dim Value As Single
        Dim OnlineTime As Date
    End Structure
    Public Class SEN
        Public Sensor_Name As String
        Public Sensor_Alias As String
        Public Sensor_Unit As String
        Public Sensor_Value As Single
        Public Sensor_LastUpdate As Date
    End Class

    ''' <summary>
    ''' Each LOGGER instance gets its own empty Sensors list.
    ''' </summary>
    Public Class LOGGER
        Public Logger_ID As String
        Public Logger_Protocol As Long
        Public Logger_Name As String
        Public Logger_Vendor As String
        Public Logger_Model As String
        Public Logger_SN As String
        Public Logger_ChannelNo As Byte
        Public HW_VER As String
        Public SW_VER As String
        Public Sensors As New List(Of SEN)
        Public AverageTime As Long
        Public LastUpdate As Date
    End Class


    ''' <summary>
    ''' ACK, STX, ETB, CR and esc hold the ASCII control codes of the same names.
    ''' </summary>
    Public Enum LAMB As Integer
        ACK = &H6
        STX = &H2
        ETB = &H17
        CR = &HD
        esc = &H1B
        DLMIT = 124
    End Enum
    ''' <summary>
    ''' Event signatures; three of them pass the current list of LOGGER objects to the handler.
    ''' </summary>
    Public Delegate Sub Polling_TerminatedEventHandler(ByVal LoggersModules As List(Of LOGGER))
    Public Delegate Sub Primary_Initilization_ErrorEventHandler(ByVal ErrorCode As Long)
    Public Delegate Sub Primary_Initilization_TerminatedEventHandler(ByVal LoggersModules As List(Of LOGGER))
    Public Delegate Sub Good_Time_For_Read_LogsEventHandler()
    Public Delegate Sub Good_Time_For_SynchEventHandler(ByVal LoggersModules As List(Of LOGGER))





    ''' <summary>
    ''' Returns 0 once a reply sets Buff_Ready within ten attempts, otherwise logs the failure and
    ''' returns -1.
    ''' </summary>
    Function Get_a_Log_by_Set_Pointer(ByVal inpDate As Date) As Long
        Buff_Ready = False
        Try
            Dim TempArray As List(Of Byte)
            For retry As Integer = 0 To 9
                TempArray = New List(Of Byte)
                ' Payload order is second, minute, hour, day, month, year high byte, year low
                ' byte, then the command byte; Val turns each formatted part back into a number.
                TempArray.Add(Val(inpDate.ToString("ss")))
                TempArray.Add(Val(inpDate.ToString("mm")))
                TempArray.Add(Val(inpDate.ToString("HH")))
                TempArray.Add(Val(inpDate.ToString("dd")))
                TempArray.Add(Val(inpDate.ToString("MM")))
                ' Year Y is split into Y \ 256 and Y Mod 256, so the receiver can rebuild it as
                ' high * 256 + low.
                TempArray.Add(CLng(Val(inpDate.ToString("yyyy"))) \ 256)
                TempArray.Add(Val(inpDate.ToString("yyyy")) Mod 256)
                TempArray.Add(&H11) ' command get a log set pointer
                TempSendArray = New List(Of Byte)
                ' The encoded result, not the raw payload, is what gets written to the port.
                TempSendArray.AddRange(Encoder(TempArray.ToArray, 0).ToArray)
                CommandType = 0
                ' Each attempt waits up to 1000 ms; with the 3000 ms pause after every failure,
                ' ten failed attempts take roughly 40 seconds.
                tmrWaitingTimeout.Interval = 1000
                Waiting_timeout = False
                ' Shared reception state is reset before every send.
                LastIndex = 0
                tmrWaitingTimeout.Enabled = True
                SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                ' The loop ends only when Waiting_timeout or Buff_Ready turns True; nothing here
                ' sets them after the send, and DoEvents keeps messages pumping so the timer and
                ' reception code can.
                Do Until Waiting_timeout Or Buff_Ready
                    Application.DoEvents()
                Loop
                If Buff_Ready Then
                    Exit For
                Else
                    Thread.Sleep(3000)
                End If
            Next
            If Buff_Ready Then
                ' Clearing the flag here means the next command also starts from False.
                Buff_Ready = False
                Return 0
            Else
                ' This exception is caught just below, logged and turned into -1, so callers only
                ' ever see 0 or -1.
                Throw New Exception("Can not set pointer.")
            End If
        Catch ex As Exception
            WriteLogs("Set_Pointer: " & ex.Message, "Error_Log")
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' Runs the same send-and-wait cycle as Get_a_Log_by_Set_Pointer, but the payload is only
    ''' command &amp;H12 with no date; returns 0 on a reply and -1 after ten failed attempts.
    ''' </summary>
    Function Get_Next_Log() As Long
        Buff_Ready = False
        Try
            Dim TempArray As List(Of Byte)
            For retry As Integer = 0 To 9
                ' Console text stays yellow after this call; nothing here resets the colour.
                Console.ForegroundColor = ConsoleColor.Yellow
                TempArray = New List(Of Byte)
                TempArray.Add(&H12) ' command get a log Next Log
                TempSendArray = New List(Of Byte)
                TempSendArray.AddRange(Encoder(TempArray.ToArray, 0).ToArray)
                CommandType = 0
                tmrWaitingTimeout.Interval = 1000
                Waiting_timeout = False
                LastIndex = 0
                tmrWaitingTimeout.Enabled = True
                SPort.Write(TempSendArray.ToArray, 0, TempSendArray.Count)
                Do Until Waiting_timeout Or Buff_Ready
                    Application.DoEvents()
                Loop
                If Buff_Ready Then
                    Exit For
                Else
                    Thread.Sleep(3000)
                End If
            Next
            If Buff_Ready Then
                Buff_Ready = False
                Return 0
            Else
                Throw New Exception("Can not set pointer.")
            End If
        Catch ex As Exception
            WriteLogs("Get_Next_Log: " & ex.Message, "Error_Log")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Maps 1 to 12 to English month names; any other value, including 0, gives an empty string.
    ''' </summary>
    Function MonthNameByNo(ByVal mm As Byte) As String
        Select Case mm
            Case 1
                Return "January"
            Case 2
                Return "February"
            Case 3
                Return "March"
            Case 4
                Return "April"
            Case 5
                Return "May"
            Case 6
                Return "June"
            Case 7
                Return "July"
            Case 8
                Return "August"
            Case 9
                Return "September"
            Case 10
                Return "October"
            Case 11
                Return "November"
            Case 12
                Return "December"
            Case Else
                Return ""
        End Select
    End Function
    Function Nesa_ID_to_Name(ByVal ID As Integer) As String
        ' Only ID Mod 50 matters, so 1 and 51 both give Temperature; remainders 0 and 41 to 49
        ' give Unknown, and a negative ID makes CByte throw an OverflowException.
        Select Case CByte(ID Mod 50)
            Case 1
                Return "Temperature"
            Case 2
                Return "Humidity"
            Case 3
                Return "Global solar radiation"
            Case 4
                Return "Wind direction"
            Case 5
                Return "Evaporation"
            Case 6
                Return "Hydrometric Level"
            Case 7
                Return "Phreatic Level"
            Case 8
                Return "Battery Voltage"
            Case 9
                Return "Wind speed"
            Case 10
                Return "Precipitation"
            Case 11
                Return "Net solar radiation"
            Case 12
                Return "Snow Depth"
            Case 13
                Return "Pressure"
            Case 14
                Return "Voltage"
            Case 15
                Return "Evapotranspiration"
            Case 16
                Return "Leaf Soaking"
            Case 17
                Return "pH"
            Case 18
                Return "Conductivity"
            Case 19
                Return "Counter (digital)"
            Case 20
                Return "Crack Gauge"
            Case 21
                Return "Slope Gauge Degrees"
            Case 22
                Return "Load Cell"
            Case 23
                Return "Redox"
            Case 24
                Return "Oxygen released"
            Case 25
                Return "Turbidity"
            Case 26
                Return "Strain Gauge"
            Case 27
                Return "Linear displacement"
            Case 28
                Return "Frequency"
            Case 29
                Return "CH4"
            Case 30
                Return "THC"
            Case 31
                Return "NMHC"
            Case 32
                Return "Current"
            Case 33
                Return "Capacity"
            Case 34
                Return "CO"
            Case 35
                Return "NO"
            Case 36
                Return "NOX"
            Case 37
                Return "NO2"
            Case 38
                Return "O3"
            Case 39
                Return "SO2"
            Case 40
                Return "Energy"
            Case Else
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Uses the same ID Mod 50 numbering as Nesa_ID_to_Name and returns 1 or 2 for each sensor
    ''' kind; any unlisted remainder returns 1, and a negative ID throws just as it does there.
    ''' </summary>
    Function Nesa_Ag_Type(ByVal ID As Integer) As Integer
        Select Case CByte(ID Mod 50)
            Case 1
                Return 2 ' "Temperature"
            Case 2
                Return 2 ' "Humidity"
            Case 3
                Return 2 ' "Global solar radiation"
            Case 4
                Return 2 ' "Wind direction"
            Case 5
                Return 2 ' "Evaporation"
            Case 6
                Return 2 ' "Hydrometric Level"
            Case 7
                Return 2 ' "Phreatic Level"
            Case 8
                Return 1 '"Battery Voltage"
            Case 9
                Return 2 ' "Wind speed"
            Case 10
                Return 1 ' "Precipitation"
            Case 11
                Return 2 ' "Net solar radiation"
            Case 12
                Return 1 ' "Snow Depth"
            Case 13
                Return 2 ' "Pressure"
            Case 14
                Return 1 ' "Voltage"
            Case 15
                Return 1 ' "Evapotranspiration"
            Case 16
                Return 2 ' "Leaf Soaking"
            Case 17
                Return 2 ' "pH"
            Case 18
                Return 2 ' "Conductivity"
            Case 19
                Return 1 ' "Counter (digital)"
            Case 20
                Return 1 ' "Crack Gauge"
            Case 21
                Return 1 ' "Slope Gauge Degrees"
            Case 22
                Return 1 ' "Load Cell"
            Case 23
                Return 1 ' "Redox"
            Case 24
                Return 1 ' "Oxygen released"
            Case 25
                Return 1 ' "Turbidity"
            Case 26
                Return 1 ' "Strain Gauge"
            Case 27
                Return 1 ' "Linear displacement"
            Case 28
                Return 2 ' "Frequency"
            Case 29
                Return 2 ' "CH4"
            Case 30
                Return 2 ' "THC"
            Case 31
                Return 2 ' "NMHC"
            Case 32
                Return 1 ' "Current"
            Case 33
                Return 2 ' "Capacity"
            Case 34
                Return 1 ' "CO"
            Case 35
                Return 1 ' "NO"
            Case 36
                Return 1 ' "NOX"
            Case 37
                Return 1 ' "NO2"
            Case 38
                Return 1 ' "O3"
            Case 39
                Return 1 ' "SO2"
            Case 40
                Return 1 ' "Energy"
            Case Else
                Return 1 '"Unknown"
        End Select
    End Function
End Class
