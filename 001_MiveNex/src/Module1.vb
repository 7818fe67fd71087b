' Reads serial-port and GSM settings from one fixed configuration key under HKEY_LOCAL_MACHINE,
' and appends timestamped lines to a log file beside the executable. Each getter opens the key on
' its own, reads one named value with a default, parses it with Val where a number is expected,
' and closes the key, so the getters share no state and can be called in any order. Any failure,
' including a missing key, falls back to the same value used when only the named value is missing.
Imports System.IO
Imports Microsoft.Win32

Module Module1
    ''' <summary>
    ''' Opens the file in append mode, creating it when absent; any error, such as a read-only
    ''' folder, is swallowed, so logging never stops the caller and a lost line leaves no trace.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String)
        Try
            Dim lof As New StreamWriter(My.Application.Info.DirectoryPath & "\" & "log.txt", True)
            ' Each entry is one line: the local time as year/month/day hours:minutes:seconds, a
            ' colon, then the message unchanged.
            lof.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & ":" & log)
            lof.Close()
        Catch ex As Exception

        End Try
    End Sub
    '*************** GSM->DataEncode *******************
    '- retrun the data encode : 0,1
    Public Function GetCOM_DataEncode() As Long
        Dim ans As Long
        Try
            Dim Key As RegistryKey
            Dim lngTemp As Long
            ' OpenSubKey gives Nothing when the key does not exist, so the GetValue call then
            ' throws and the Catch returns 0.
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            ' Val reads only the leading number, so text such as "1x" yields 1 and non-numeric
            ' text yields 0.
            lngTemp = Val(Key.GetValue("DataEncode", "0"))
            Key.Close()
            ans = lngTemp
        Catch
            Return 0
        End Try
        Return ans
    End Function
    '*************** GSM->BaudRate *******************
    '- retrun the Baud Rate :1200,2400,4800,9600,19200,38400,57600,115200
    Public Function GetCOM_BaudRate() As String
        Dim ans As String
        Try
            Dim Key As RegistryKey
            Dim lngTemp As Long
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            ' A missing value and a missing key both give "9600". The parsed number is turned
            ' back into text, so a stored
            ' "9600 baud" returns "9600".
            lngTemp = Val(Key.GetValue("BaudRate", "9600"))
            Key.Close()
            ans = lngTemp
        Catch
            ans = "9600"
        End Try

        Return ans
    End Function
    '*************** GSM->DataBit *******************
    '- retrun the Data Bit :1,2,3,4
    Public Function GetCOM_DataBit() As Long
        Dim ans As Long
        Try
            Dim Key As RegistryKey
            Dim lngTemp As Long
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            ' When the value is absent, "3" is parsed, matching the 3 returned when the key cannot
            ' be opened.
            lngTemp = Val(Key.GetValue("DataBits", "3"))
            Key.Close()
            ans = lngTemp
        Catch
            Return 3
        End Try
        Return ans
    End Function
    '*************** GSM->StopBit *******************
    '- retrun the Stop Bit :1,2,3
    Public Function GetCOM_StopBit() As Long
        Dim ans As Long
        Try
            Dim Key As RegistryKey
            Dim lngTemp As Long
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            lngTemp = Val(Key.GetValue("StopBits", "1"))
            Key.Close()
            ans = lngTemp
        Catch
            ' Val("1") is 1, the same default as the missing-value case above.
            Return Val("1")
        End Try
        Return ans
    End Function
    '*************** GSM->Parity *******************
    '- retrun the Parity:0,1,2,3,4
    Public Function GetCOM_Parity() As Long
        Dim ans As Long
        Try
            Dim Key As RegistryKey
            Dim lngTemp As Long
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            lngTemp = Val(Key.GetValue("Parity", "2"))
            Key.Close()
            ans = lngTemp
        Catch
            Return 2
        End Try
        Return ans
    End Function
    '*************** GSM->Handshake*******************
    '-retrun COM Port Handshaking
    'var 0-> None
    'var 1-> Xon/Xoff
    'var 2-> RTS
    'var 3-> RTS Xon/Xoff
    Public Function GetCOM_Handshake(Optional ByRef strRes As String = "") As Long
        Dim ans, lngTemp As Long
        Dim Key As RegistryKey
        Try
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            ' Codes 0 to 3 set strRes to their label; anything else is forced to 0 with "None", so
            ' the returned code and its label always agree. For example, a stored "7" returns 0
            ' and "None".
            lngTemp = Val(Key.GetValue("HandShaking", "0"))
            Key.Close()
            ans = lngTemp
            Select Case lngTemp
                Case 0
                    strRes = "None"
                Case 1
                    strRes = "Xon/Xoff"
                Case 2
                    strRes = "RTS"
                Case 3
                    strRes = "RTSXon/Xoff"
                Case Else
                    ans = 0
                    strRes = "None"
            End Select
        Catch ex As Exception
            ans = 0
            strRes = "None"
        End Try
        Return ans
    End Function
    '*************** GSM->RTS *******************
    '- return  0->RTS Enable 1->RTS Disable
    'var 1-> RTS Disable
    'var 0-> RTS Enable
    Public Function GetCOM_RTSEnable(Optional ByRef strRes As String = "") As Long
        Dim ans, lngTemp As Long
        Dim Key As RegistryKey
        Try
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            ' The default 1 means RTS disabled when nothing is stored; the codes run opposite to
            ' their names, with 0 meaning enable.
            lngTemp = Val(Key.GetValue("RTS", "1"))
            Key.Close()
            ans = lngTemp
            Select Case lngTemp
                Case 0
                    strRes = "RTS Enable"
                Case 1
                    strRes = "RTS Disable"
                ' An out-of-range value such as 2 becomes 1 with "RTS Disable", the same result as
                ' a missing key.
                Case Else
                    ans = 1
                    strRes = "RTS Disable"
            End Select
        Catch ex As Exception
            ans = 1
            strRes = "RTS Disable"
        End Try
        Return ans
    End Function
    '*************** name->get number *******************
    Public Function GetServerNumber(Optional ByRef strRes As String = "") As String
        Dim ans As String
        Dim Key As RegistryKey
        Dim lngTemp As Long = 0
        Try
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            ' The value is returned as raw text without Val, so whatever is stored, including
            ' spaces or letters, passes through; an absent value or key gives an empty string.
            ans = Key.GetValue("ServerNUM", "")
            Key.Close()
        Catch ex As Exception
            ans = ""
        End Try
        Return ans
    End Function
    Public Function GetComport() As String
        Dim ans As String
        Try
            Dim Key As RegistryKey
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            ' Returned as stored; an empty result means the key or the value was missing, or an
            ' empty string is stored.
            ans = Key.GetValue("Port", "")
            Key.Close()
        Catch ex As Exception

            ans = ""
        End Try
        Return ans
    End Function
    '*************** GSM->DTR *******************
    '- return  0->DTR Enable 1->DTR Disable
    'var 0-> DTR Enable
    'var 1-> DTR Disable
    Public Function GetCOM_DTREnable(Optional ByRef strRes As String = "") As Long
        Dim ans, lngTemp As Long
        Dim Key As RegistryKey
        Try
            Key = Registry.LocalMachine.OpenSubKey("Software\Lordabex\AWS\Config\GSM")
            ' Defaults to 0, DTR enabled, unlike RTS, whose default is disabled.
            lngTemp = Val(Key.GetValue("DTR", "0"))
            Key.Close()
            ans = lngTemp
            Select Case lngTemp
                Case 0
                    strRes = "DTR Enable"
                Case 1
                    strRes = "DTR Disable"
                ' Any code other than 0 or 1 is treated as 0 and labelled "DTR Enable", as on
                ' failure.
                Case Else
                    ans = 0
                    strRes = "DTR Enable"
            End Select
        Catch ex As Exception
            ans = 0
            strRes = "DTR Enable"
        End Try
        Return ans
    End Function
End Module
