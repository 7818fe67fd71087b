Option Compare Text
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Creates a RAS phonebook entry, runs batch files to dial and hang up, and polls the station by
''' ping on a timer to raise connection events.
''' </summary>
Public Class CLS_DUN
    Implements IDisposable

    ''' <summary>
    ''' API function that must be called twice to find needed memory size
    ''' </summary>
    <DllImport("rasapi32.dll", EntryPoint:="RasEnumDevices", CharSet:=CharSet.Auto)> _
    Public Shared Function RasEnumDevices(ByVal lpRasDevInfo As IntPtr, ByRef lpcb As UInteger, ByRef lpcDevices As UInteger) As UInteger
    End Function
    ''' <summary>
    ''' API function that obtains specific RAS connection entry information
    ''' </summary>
    <DllImport("rasapi32.dll", EntryPoint:="RasGetEntryProperties", CharSet:=CharSet.Ansi)> _
    Public Shared Function RasGetEntryProperties(ByVal lpszPhoneBook As String, ByVal szEntry As String, ByVal lpbEntry As IntPtr, ByRef lpdwEntrySize As Integer, ByVal lpb As IntPtr, ByVal lpdwSize As Integer) As Integer
    End Function
    ''' <summary>
    ''' API function that sets specific RAS connection entry information
    ''' </summary>
    <DllImport("rasapi32.dll", EntryPoint:="RasSetEntryProperties", CharSet:=CharSet.Ansi)> _
    Public Shared Function RasSetEntryProperties(ByVal lpszPhonebook As String, ByVal lpszEntry As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpRasEntry As String, ByVal dwEntryInfoSize As UInteger, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpbDeviceInfo As String, ByVal dwDeviceInfoSize As UInteger) As UInteger
    End Function
    ''' <summary>
    ''' API function to get the last error message
    ''' </summary>
    Public Declare Function RasGetErrorString Lib "rasapi32.dll" Alias "RasGetErrorStringA" (ByVal uErrorValue As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszErrorString As String, ByRef cBufSize As Integer) As Integer
    ''' <summary>
    ''' API function to get the last error message
    ''' </summary>
    Public Declare Function FormatMessage Lib "kernel32" Alias "FormatMessageA" (ByVal dwFlags As Integer, ByRef lpSource As Integer, ByVal dwMessageId As Integer, ByVal dwLanguageId As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpBuffer As String, ByVal nSize As Integer, ByRef Arguments As Integer) As Integer

    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string used to identify RAS area code
    ''' </summary>
    Public Const RAS_MaxAreaCode As Integer = 10
    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string used to identify RAS connection number
    ''' </summary>
    Public Const RAS_MaxPhoneNumber As Integer = 128
    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string used to identify RAS connection callback number
    ''' </summary>
    Public Const RAS_MaxCallbackNumber As Integer = RAS_MaxPhoneNumber
    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string used to identify RAS serial port device name
    ''' </summary>
    Public Const RAS_MaxDeviceName As Integer = 128
    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string used to identify RAS serial port device type
    ''' </summary>
    Public Const RAS_MaxDeviceType As Integer = 16
    ''' <summary>
    ''' Win32 API Constant - Maximum length of Domain Name Service suffix
    ''' </summary>
    Public Const RAS_MaxDnsSuffix As Integer = 256
    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string used for RAS connection names
    ''' </summary>
    Public Const RAS_MaxEntryName As Integer = 256
    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string used to identify X.25 facilities
    ''' </summary>
    Public Const RAS_MaxFacilities As Integer = 200
    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string that names an X.25 PAD type in the registry
    ''' </summary>
    Public Const RAS_MaxPadType As Integer = 32
    ''' <summary>
    ''' Win32 API Constant - Maximum length of string argument used to identify path and filename of a .pbk file
    ''' </summary>
    Public Const RAS_MaxPath As Integer = 260
    ''' <summary>
    ''' Win32 API Constant - Used in this declaration: MAX_PATH
    ''' </summary>
    Public Const MAX_PATH As Integer = RAS_MaxPath
    ''' <summary>
    ''' Win32 API Constant - Not used with Win95
    ''' </summary>
    Public Const RAS_MaxUserData As Integer = 200
    ''' <summary>
    ''' Win32 API Constant - Maximum length of the string used to identify RAS X.25 connection
    ''' </summary>
    Public Const RAS_MaxX25Address As Integer = 200

    ''' <summary>
    ''' This defaults to Dialing, the enum's zero value, before Dial is ever called. It is written
    ''' from both the caller's thread and the timer thread.
    ''' </summary>
    Public dun_status As DUN_ST

    'Win32 structures
    ''' <summary>
    ''' Win32 API Structure - Specifies an IP address
    ''' </summary>
    Public Structure RASIPADDR
        Dim a As Byte
        Dim b As Byte
        Dim c As Byte
        Dim d As Byte
    End Structure
    ''' <summary>
    ''' Win32 API Structure - Specifies the connection properties of a remote access entry
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Ansi)> _
       Public Class CRASENTRYNAME
        Public dwSize As Integer
        Public dwfOptions As Integer
        Public dwCountryID As Integer
        Public dwCountryCode As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxAreaCode + 1)> _
        Public szAreaCode As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPhoneNumber + 1)> _
        Public szLocalPhoneNumber As String
        Public dwAlternateOffset As Integer
        Public IPaddr As RASIPADDR
        Public IPaddrDns As RASIPADDR
        Public IPaddrDnsAlt As RASIPADDR
        Public IPaddrWins As RASIPADDR
        Public IPaddrWinsAlt As RASIPADDR
        Public dwFrameSize As Integer
        Public dwNetProtocols As Integer
        Public dwFramingProtocol As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szScript As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szAutodialDll As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szAutodialFunc As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDeviceType + 1)> _
        Public szDeviceType As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDeviceName + 1)> _
        Public szDeviceName As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPadType + 1)> _
        Public szX25PadType As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxX25Address + 1)> _
        Public szX25Address As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxFacilities + 1)> _
        Public szFacilities As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxUserData + 1)> _
        Public szUserData As String
        Public dwChannels As Integer
        Public dwReserved1 As Integer
        Public dwReserved2 As Integer
        Public dwNT4En_SubEntries As Integer
        Public dwNT4En_DialMode As Integer
        Public dwNT4En_DialExtraPercent As Integer
        Public dwNT4En_DialExtraSampleSeconds As Integer
        Public dwNT4En_HangUpExtraPercent As Integer
        Public dwNT4En_HangUpExtraSampleSeconds As Integer
        Public dwNT4En_IdleDisconnectSeconds As Integer
        Public dwType As Integer
        Public dwEncryptionType As Integer
        Public dwCustomAuthKey As Integer
        Public guidId As Guid
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szCustomDialDll As String
        Public dwVpnStrategy As Integer
        Public dwOptions2 As Integer
        Public dwOptions3 As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDnsSuffix)> _
        Public szDNSSuffix As String
        Public dwTcpWindowSize As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szPrerequisitePbk As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxEntryName + 1)> _
        Public szPrerequisiteEntry As String
        Public dwRedialCount As Integer
        Public dwRedialPause As Integer

    End Class
    ''' <summary>
    ''' Win32 API Structure - Used with the API calls that enumerate available RAS devices on this client computer
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
       Public Class CRasDevInfo
        Public dwSize As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDeviceType + 1)> _
        Public szDeviceType As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDeviceName + 1)> _
        Public szDeviceName As String
    End Class

    ''' <summary>
    ''' Win32 API Enumeration - RAS Framing Protocols
    ''' </summary>
    Enum RasFramingProtocols
        ''' <summary>
        ''' Win32 API Constant - Link supports the Microsoft Point-to-Point Protocol (PPP)
        ''' </summary>
        RASFP_Ppp = &H1
        ''' <summary>
        ''' Win32 API Constant - Link supports the Serial Line Internet Protocol (SLIP)
        ''' </summary>
        RASFP_Slip = &H2
        ''' <summary>
        ''' Win32 API Constant - Link supports the Microsoft Remote Access Server (RAS) protocol
        ''' </summary>
        RASFP_Ras = &H4
    End Enum

    ''' <summary>
    ''' Win32 API Enumeration - RAS Network Protocols
    ''' </summary>
    Enum RASNetProtocols
        ''' <summary>
        ''' Win32 API Constant - Link requires the Net BEUI protocol
        ''' </summary>
        RASNP_NetBEUI = &H1
        ''' <summary>
        ''' Win32 API Constant - Link requires the IPX/SPX protocols
        ''' </summary>
        RASNP_Ipx = &H2
        ''' <summary>
        ''' Win32 API Constant - Link requires the TCP/IP protocol
        ''' </summary>
        RASNP_Ip = &H4
    End Enum
    ''' <summary>
    ''' Win32 API Enumeration - RAS Entry Option details
    ''' </summary>
    Enum RasEntryOptions
        RASEO_UseCountryAndAreaCodes = &H1
        RASEO_SpecificIpAddr = &H2
        RASEO_SpecificNameServers = &H4
        RASEO_IpHeaderCompression = &H8
        RASEO_RemoteDefaultGateway = &H10
        RASEO_DisableLcpExtensions = &H20
        RASEO_TerminalBeforeDial = &H40
        RASEO_TerminalAfterDial = &H80
        RASEO_ModemLights = &H100
        RASEO_SwCompression = &H200
        RASEO_RequireEncryptedPw = &H400
        RASEO_RequireMsEncryptedPw = &H800
        RASEO_RequireDataEncryption = &H1000
        RASEO_NetworkLogon = &H2000
        RASEO_UseLogonCredentials = &H4000
        RASEO_PromoteAlternates = &H8000
        ' These options are in the Win2000 version of rascntl.h
        RASEO_SecureLocalFiles = &H10000
        RASEO_RequireEAP = &H20000
        RASEO_RequirePAP = &H40000
        RASEO_RequireSPAP = &H80000
        RASEO_Custom = &H100000
        RASEO_PreviewPhoneNumber = &H200000
        RASEO_SharedPhoneNumbers = &H800000
        RASEO_PreviewUserPw = &H1000000
        RASEO_PreviewDomain = &H2000000
        RASEO_ShowDialingProgress = &H4000000
        RASEO_RequireCHAP = &H8000000
        RASEO_RequireMsCHAP = &H10000000
        RASEO_RequireMsCHAP2 = &H20000000
        RASEO_RequireW95MSCHAP = &H40000000
        RASEO_CustomScript = &H80000000
    End Enum

    ''' <summary>
    ''' Retrieve a list of the RAS devices supported by this client computer
    ''' </summary>
    ''' <returns>Array of CRasDevInfo objects</returns>
    Public Shared Function GetDevices() As CRasDevInfo()
        Dim bufferSize As UInteger
        Dim deviceCount As UInteger
        ' The first call passes no buffer and only fills in bufferSize and deviceCount. Its return
        ' value is not checked.
        RasEnumDevices(IntPtr.Zero, bufferSize, deviceCount)
        Dim buffer As IntPtr = Marshal.AllocHGlobal(CInt(bufferSize))
        Dim ptr As IntPtr = buffer
        Dim rasDevInfo(0) As CRasDevInfo
        rasDevInfo(0) = New CRasDevInfo
        ' The API reads dwSize of the first entry to learn which structure layout the caller
        ' expects, so it must hold the managed structure size.
        Marshal.WriteInt32(buffer, Marshal.SizeOf(rasDevInfo(0)))
        Dim result As Integer = RasEnumDevices(buffer, bufferSize, deviceCount)
        If result = 0 Then
            ReDim rasDevInfo(deviceCount - 1)
            Dim i As Integer
            For i = 0 To deviceCount - 1
                rasDevInfo(i) = New CRasDevInfo
                Marshal.PtrToStructure(buffer, rasDevInfo(i))
                ' Each step moves forward by the managed structure size, which must match the size
                ' of one native entry.
                buffer = New IntPtr(buffer.ToInt64() + Marshal.SizeOf(rasDevInfo(i)))
            Next i
            ' ptr still holds the start of the block because buffer is advanced inside the loop.
            Marshal.FreeHGlobal(ptr)
            Return rasDevInfo
        Else
            Marshal.FreeHGlobal(ptr)
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Get the last Windows error message
    ''' </summary>
    ''' <param name="rtn">The error code</param>
    ''' <returns>The error string</returns>
    Public Shared Function VBRASErrorHandler(ByRef rtn As Integer) As String
        Dim sBuffer As String = New String(Chr(0), 512)
        Dim iBufferLen As Integer
        Dim iPos As Integer
        Const FORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000
        ' Codes above 600 are looked up with RasGetErrorString; all other codes use the system
        ' message table.
        If rtn > 600 Then
            iBufferLen = 512
            RasGetErrorString(rtn, sBuffer, iBufferLen)
        Else
            FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, 0&, rtn, 0&, sBuffer, 512, 0)
        End If
        ' The buffer was filled with nulls beforehand, so the text ends at the first null
        ' character.
        iPos = InStr(sBuffer, Chr(0))
        If iPos > 1 Then
            VBRASErrorHandler = Left(sBuffer, iPos - 1)
        Else
            Return rtn.ToString()
        End If
    End Function

    ''' <summary>
    ''' Shared function to create a RAS Dialup connection 
    ''' </summary>
    ''' <param name="EntryName">RAS entry name</param>
    ''' <param name="DeviceIndex">Index of the RAS device to use</param>
    ''' <param name="PhoneNumber">Telephone number to dial</param>
    ''' <returns>0 = success</returns>
    Public Shared Function CreateDialupConnection(ByVal EntryName As String, ByVal DeviceIndex As Integer, ByVal PhoneNumber As String) As Integer
        Dim rtn As Integer
        Dim nEntryInfoSize As Integer
        ' This size query passes no entry buffer. Only a result of 603 lets it continue; any other
        ' result is shown and returned.
        rtn = RasGetEntryProperties(vbNullString, vbNullString, IntPtr.Zero, nEntryInfoSize, IntPtr.Zero, 0)
        If rtn <> 603 Then
            MsgBox(VBRASErrorHandler(rtn))
            Return rtn
        End If
        Dim m_ptrinfobuf As IntPtr
        Dim m_infobuf() As Byte
        Dim rasInfo As New CRASENTRYNAME
        ' dwSize takes the size the API reported, not Marshal.SizeOf.
        rasInfo.dwSize = nEntryInfoSize
        ' Each GetDevices call enumerates the devices again. DeviceIndex must lie within the
        ' returned list, and the list must not be Nothing.
        rasInfo.szDeviceName = GetDevices(DeviceIndex).szDeviceName
        rasInfo.szDeviceType = GetDevices(DeviceIndex).szDeviceType
        rasInfo.dwNetProtocols = RASNetProtocols.RASNP_Ip
        rasInfo.dwFramingProtocol = CInt(RasFramingProtocols.RASFP_Ppp)
        rasInfo.dwfOptions = RasEntryOptions.RASEO_SpecificNameServers Or RasEntryOptions.RASEO_IpHeaderCompression Or RasEntryOptions.RASEO_RemoteDefaultGateway Or RasEntryOptions.RASEO_SwCompression Or RasEntryOptions.RASEO_PreviewUserPw Or RasEntryOptions.RASEO_ShowDialingProgress
        rasInfo.szLocalPhoneNumber = PhoneNumber
        ' The structure is written to unmanaged memory and copied out as bytes, then the memory is
        ' freed straight after the copy.
        m_ptrinfobuf = Marshal.AllocHGlobal(nEntryInfoSize + 1)
        Marshal.StructureToPtr(rasInfo, m_ptrinfobuf, True)
        ' ReDim with an upper bound of nEntryInfoSize + 1 gives nEntryInfoSize + 2 elements, and
        ' the copy fills only the first nEntryInfoSize + 1. For example, a size of 100 gives 102
        ' bytes with 101 copied.
        ReDim m_infobuf(nEntryInfoSize + 1)
        Marshal.Copy(m_ptrinfobuf, m_infobuf, 0, nEntryInfoSize + 1)
        Marshal.FreeHGlobal(m_ptrinfobuf)
        ' Each byte becomes one character, so the VBByRefStr parameter carries the bytes as an
        ' ANSI string. For example, byte 65 becomes "A".
        _str = String.Join("", m_infobuf.Select(Function(bt) Chr(bt).ToString).ToArray)
        ' The API is told nEntryInfoSize bytes, and the device info is passed as 0 with size 0.
        rtn = RasSetEntryProperties(vbNullString, EntryName, _str, nEntryInfoSize, 0, 0)
        If rtn <> 0 Then
            MsgBox(VBRASErrorHandler(rtn))
        End If
        Return rtn
    End Function

    ''' <summary>
    ''' Buffer holding the entry data passed to RasSetEntryProperties
    ''' </summary>
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Private Shared _str As String

    Private _entry_name As String
    Private _target_ip As String
    Private _timeout_seconds As Integer

    ''' <summary>
    ''' These are DateTime ticks from Now, at 100 ns each.
    ''' </summary>
    Private _starting_ticks As Long

    ''' <summary>
    ''' tick_count counts failed-ping passes while Connected. timeout_counter counts each run of 21
    ''' such passes.
    ''' </summary>
    Private tick_count As Long
    Private timeout_counter As Long

    Public ReadOnly Property EntryName As String
        Get
            Return _entry_name
        End Get
    End Property

    Public ReadOnly Property TargetIP As String
        Get
            Return _target_ip
        End Get
    End Property

    Public ReadOnly Property TimeOut_Seconds As Integer
        Get
            Return _timeout_seconds
        End Get
    End Property
    ''' <summary>
    ''' Only stores the settings; nothing is dialled and the timer stays stopped.
    ''' </summary>
    Public Sub New(ByVal EntryName As String, ByVal TargetIP As String)
        _entry_name = EntryName
        _target_ip = TargetIP
    End Sub

    ''' <summary>
    ''' Status, timeout and start time are set before the batch file is launched. Shell returns
    ''' without waiting, and the timer then decides the outcome.
    ''' </summary>
    Public Sub Dial(Optional TimeOut_Seconds As Integer = 90)
        dun_status = DUN_ST.Dialing
        _timeout_seconds = TimeOut_Seconds
        _starting_ticks = Now.Ticks
        ' The first check runs after 10 s, then every second.
        _timer.Change(10000, 1000)
        Shell(My.Application.Info.DirectoryPath & "\" & "DUN-Dial.bat", AppWinStyle.Hide)
    End Sub
    ''' <summary>
    ''' Blocks the caller and runs DUN-Disc.bat on each pass for as long as the station still
    ''' answers pings, up to TimeOut_Seconds. Each pass pings for up to 500 ms.
    ''' </summary>
    Public Sub Disconnect(Optional TimeOut_Seconds As Integer = 30)
        Dim start_ticks As Long = Now.Ticks

        While (My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping(TargetIP, 500))
            Shell(My.Application.Info.DirectoryPath & "\" & "DUN-Disc.bat", AppWinStyle.Hide)
            ' DoEvents keeps the form's message loop running while this loop waits.
            Application.DoEvents()
            ' One second is 10,000,000 ticks, so the default 30 s is 300,000,000 ticks.
            If (Now.Ticks - start_ticks > TimeOut_Seconds * 10000000.0) Then
                Exit While
            End If
        End While

        ' If the station still answers, only DisconnectionTimedOut is raised, and the timer,
        ' counters and status are left unchanged.
        If (My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping(TargetIP, 500)) Then
            RaiseEvent DisconnectionTimedOut(Me, New EventArgs())
            Return
        End If

        ' Handlers of Disconnected run before the timer stops and the status changes, so they
        ' still see the previous status.
        RaiseEvent Disconnected(Me, New EventArgs())
        _timer.Change(-1, -1)
        tick_count = 0
        timeout_counter = 0
        dun_status = DUN_ST.Disconnected
    End Sub

    Public Event Connected(sender As Object, e As EventArgs)
    Public Event Disconnected(ByVal sender As Object, e As EventArgs)
    Public Event ConnectionTimedOut(ByVal sender As Object, e As EventArgs)
    Public Event DialingTimedOut(ByVal sender As Object, e As EventArgs)
    Public Event DisconnectionTimedOut(ByVal sender As Object, e As EventArgs)


    ''' <summary>
    ''' The timer is created stopped, and its callback ignores the state argument. Callbacks run on
    ''' thread-pool threads, so handlers of these events must marshal to the UI thread before
    ''' touching controls. A pass can ping three times at up to 500 ms each; a tick that comes while
    ''' a pass still runs is skipped.
    ''' </summary>
    Private _timer As New System.Threading.Timer(AddressOf _check_local_IP_list, _timer, Timeout.Infinite, Timeout.Infinite)
    Private ReadOnly _pass_lock As New Object
    Private Sub _check_local_IP_list(ByVal state As Object)
        If Not Monitor.TryEnter(_pass_lock) Then Return
        Try

            ' The first answered ping while not Connected switches to Connected and keeps the
            ' one-second polling.
            If (My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping(TargetIP, 500) AndAlso dun_status <> DUN_ST.Connected) Then
                _timer.Change(1, 1000)
                dun_status = DUN_ST.Connected
                RaiseEvent Connected(Me, New EventArgs())
            Else
                ' This is true only while Dialing and once more than TimeOut_Seconds have passed
                ' since Dial. For example, the default 90 s equals 900,000,000 ticks.
                Dim start_dialing As Boolean = dun_status = DUN_ST.Dialing AndAlso (Now.Ticks - _starting_ticks) > TimeOut_Seconds * 10000000.0

                If (start_dialing) Then

                    ' Polling stops here, but dun_status stays Dialing.
                    _timer.Change(Timeout.Infinite, Timeout.Infinite)
                    RaiseEvent DialingTimedOut(Me, New EventArgs())
                Else
                    If (Not (My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping(TargetIP, 500)) AndAlso dun_status = DUN_ST.Connected) Then
                        ' The 21st failed pass bumps timeout_counter. The first two runs of 21
                        ' raise ConnectionTimedOut, and the third raises Disconnected, so 63
                        ' failed passes must occur without an answered ping in between. A pass
                        ' where the network is unavailable counts as failed.
                        tick_count += 1
                        If (tick_count > 20) Then
                            tick_count = 0
                            timeout_counter += 1

                            If (timeout_counter > 2) Then
                                timeout_counter = 0

                                _timer.Change(Timeout.Infinite, Timeout.Infinite)
                                ' Polling stops, so a later reconnection needs Dial again.
                                dun_status = DUN_ST.Disconnected
                                RaiseEvent Disconnected(Me, New EventArgs())
                            Else
                                RaiseEvent ConnectionTimedOut(Me, New EventArgs())
                            End If

                        End If
                    ElseIf (My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping(TargetIP, 500) AndAlso dun_status = DUN_ST.Connected) Then

                        ' An answered ping resets both counters, so only an unbroken run of
                        ' failures leads to Disconnected.
                        tick_count = 0
                        timeout_counter = 0
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception in a pass, such as one from Ping, is logged, and the timer keeps
            ' running.
            WriteLog("Dial up han problem u should change your communication type mode")
        Finally
            Monitor.Exit(_pass_lock)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
        MyBase.Finalize()
    End Sub
    ''' <summary>
    ''' Dialing is the zero value and therefore the default for dun_status.
    ''' </summary>
    Enum DUN_ST
        Dialing
        Connected
        Disconnected
    End Enum
End Class
