Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Configuration.Install

<System.ComponentModel.RunInstaller(True)> _
Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer
    ''' <summary>
    ''' Holds the service installer so that Install and Uninstall can both read its ServiceName to
    ''' find the service's registry key. The constructor replaces this first instance before it is
    ''' used.
    ''' </summary>
    Dim si As New ServiceInstaller
    ''' <summary>
    ''' Text written as the service's Description value during Install. It is set once in the
    ''' constructor.
    ''' </summary>
    Private m_Description As String
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property


    ''' <summary>
    ''' Both installers go into Installers, so the base Install and Uninstall process them. The
    ''' service name set here is also the key name that Install and Uninstall open under Services.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Description = "This service has been developed by Lordabex Co. software developers to protect essential servises that used by DataCollector."
        ' Instantiate installers for process and services.
        Dim spi As New ServiceProcessInstaller()
        ' The service runs under the system.
        spi.Account = ServiceAccount.LocalSystem
        ' The service is started automatically.
        si = New ServiceInstaller()
        si.ServiceName = "AWS_DialUp_Service"
        si.DisplayName = "AWS_DialUp_Service"
        si.StartType = ServiceStartMode.Automatic
        ' The base class runs the child installers held in this collection: the process installer
        ' supplies the account, and the service installer registers the service itself.
        Me.Installers.AddRange(New Installer() {spi, si})
    End Sub


    ' This method is called when the service gets installed.
    Public Overrides Sub Install(ByVal v_IDstateserver As IDictionary)
        ' Exceptions are logged and printed, then rethrown, so a failed install is reported.
        Dim v_Key As Microsoft.Win32.RegistryKey = Nothing
        Dim v_Key1 As Microsoft.Win32.RegistryKey = Nothing
        Dim v_Key2 As Microsoft.Win32.RegistryKey = Nothing
        Dim v_Key3 As Microsoft.Win32.RegistryKey = Nothing
        Dim v_Key4 As Microsoft.Win32.RegistryKey = Nothing
        Try
            ' The base install runs first, so the service is registered and its key under Services
            ' exists before it is opened for writing. If the base install throws, no registry
            ' change is made.
            MyBase.Install(v_IDstateserver)
            ' Opens the registry key and sets the description for the service.
            v_Key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System")
            ' The path is walked one level at a time, and only the service key is opened writable,
            ' since only it is changed. If a key is absent, OpenSubKey returns Nothing and the
            ' next call throws into the Catch.
            v_Key1 = v_Key.OpenSubKey("CurrentControlSet")
            v_Key2 = v_Key1.OpenSubKey("Services")
            v_Key3 = v_Key2.OpenSubKey(si.ServiceName, True)
            v_Key3.SetValue("Description", m_Description)
            ' The value kind is given explicitly, so &H110 is stored as a DWORD.
            v_Key3.SetValue("Type", &H110, Microsoft.Win32.RegistryValueKind.DWord)
            ' CreateSubKey opens the key if it already exists, so reinstalling does not fail here.
            ' Uninstall later removes this Parameters key.
            v_Key4 = v_Key3.CreateSubKey("Parameters")
            v_Key4.Close()
            v_Key3.Close()
            v_Key2.Close()
            v_Key1.Close()
            v_Key.Close()
        Catch ex As Exception
            My.Application.Log.WriteEntry("An exception was thrown during service installation:" & ControlChars.CrLf & ex.ToString, TraceEventType.Error)
            Console.WriteLine("An exception was thrown during service installation:" & ControlChars.CrLf & ex.ToString)
            Throw
        Finally
            ' Closes, innermost first, any key still open when an exception cut the sequence above
            ' short.
            If v_Key4 IsNot Nothing Then v_Key4.Close()
            If v_Key3 IsNot Nothing Then v_Key3.Close()
            If v_Key2 IsNot Nothing Then v_Key2.Close()
            If v_Key1 IsNot Nothing Then v_Key1.Close()
            If v_Key IsNot Nothing Then v_Key.Close()
        End Try
    End Sub

    ' This method is called when the service gets uninstalled.
    Public Overrides Sub Uninstall(ByVal v_IDstateserver As IDictionary)
        Dim v_Key As Microsoft.Win32.RegistryKey = Nothing
        Dim v_Key1 As Microsoft.Win32.RegistryKey = Nothing
        Dim v_Key2 As Microsoft.Win32.RegistryKey = Nothing
        Dim v_Key3 As Microsoft.Win32.RegistryKey = Nothing
        Try
            ' Walks the same path as Install to reach the service key, then removes the Parameters
            ' subtree that Install created.
            v_Key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System")
            v_Key1 = v_Key.OpenSubKey("CurrentControlSet")
            v_Key2 = v_Key1.OpenSubKey("Services")
            v_Key3 = v_Key2.OpenSubKey(si.ServiceName, True)
            ' DeleteSubKeyTree throws when Parameters is absent. The Catch below only logs that,
            ' so the uninstall still goes on.
            v_Key3.DeleteSubKeyTree("Parameters")
            v_Key3.Close()
            v_Key1.Close()
            v_Key.Close()
        Catch ex As Exception
            My.Application.Log.WriteEntry("Exception encountered while uninstalling service:" & ControlChars.CrLf & ex.ToString, TraceEventType.Error)
            Console.WriteLine("Exception encountered while uninstalling service:" & ControlChars.CrLf & ex.ToString)
        Finally
            If v_Key3 IsNot Nothing Then v_Key3.Close()
            If v_Key2 IsNot Nothing Then v_Key2.Close()
            If v_Key1 IsNot Nothing Then v_Key1.Close()
            If v_Key IsNot Nothing Then v_Key.Close()
            ' The base Uninstall runs in Finally, after the keys are closed, so the service is
            ' unregistered whether or not the Parameters cleanup succeeded.
            MyBase.Uninstall(v_IDstateserver)
        End Try
    End Sub


End Class

''' <summary>
''' Builds RAS phonebook entries through rasapi32, starts and ends calls through batch files, and
''' uses a timer to ping TargetIP to decide which connection events to raise.
''' </summary>
Public Class CLS_DUN
    Implements IDisposable

    ''' <summary>
    ''' Written by Dial, Disconnect and the timer callback. The callback reads it to choose its
    ''' branch.
    ''' </summary>
    Public dun_status As DUN_ST

    Public Enum DUN_ST
        Dialing
        Connected
        Disconnected
    End Enum

    ''' <summary>
    ''' Length limits used as SizeConst below. Most string fields add one for the terminating null;
    ''' szAreaCode, for example, holds 11 characters.
    ''' </summary>
    Public Const RAS_MaxAreaCode As Integer = 10
    Public Const RAS_MaxPhoneNumber As Integer = 128
    Public Const RAS_MaxCallbackNumber As Integer = 128
    Public Const RAS_MaxDeviceName As Integer = 128
    Public Const RAS_MaxDeviceType As Integer = 16
    Public Const RAS_MaxDnsSuffix As Integer = 256
    Public Const RAS_MaxEntryName As Integer = 256
    Public Const RAS_MaxFacilities As Integer = 200
    Public Const RAS_MaxPadType As Integer = 32
    Public Const RAS_MaxPath As Integer = 260
    Public Const RAS_MaxUserData As Integer = 200
    Public Const RAS_MaxX25Address As Integer = 200

    Public Const MAX_PATH As Integer = 260


    ''' <summary>
    ''' CharSet.Auto gives Unicode strings on NT, which matches the Auto import of RasEnumDevices.
    ''' dwSize must hold the marshalled size of this class before the call.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Public Class CRasDevInfo
        Public dwSize As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDeviceType + 1)> _
        Public szDeviceType As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDeviceName + 1)> _
        Public szDeviceName As String
    End Class

    Public Enum RasEntryOptions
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
        RASEO_SecureLocalFiles = &H10000
        RASEO_RequireEAP = &H20000      'RAS
        RASEO_RequirePAP = &H40000      'RAS
        RASEO_RequireSPAP = &H80000     'RAS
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
        RASEO_CustomScript = &H80000000         'RAS
    End Enum

    Public Enum RasFramingProtocols
        RASFP_Ppp = &H1
        RASFP_Slip = &H2
        RASFP_Ras = &H4
    End Enum

    Public Enum RASNetProtocols
        RASNP_NetBEUI = &H1
        RASNP_Ipx = &H2
        RASNP_Ip = &H4
    End Enum

    ''' <summary>
    ''' The four bytes of an IPv4 address in order a.b.c.d, stored inline in the entry record.
    ''' </summary>
    Public Structure RASIPADDR
        Dim a As Byte
        Dim b As Byte
        Dim c As Byte
        Dim d As Byte
    End Structure

    ''' <summary>
    ''' No CharSet is given, so the strings marshal as single-byte ANSI, which matches the Ansi
    ''' imports used with this record. Field order and sizes fix the byte offsets that the native
    ''' code reads.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class CRASENTRYNAME
        Public dwSize As Integer
        Public dwfOptions As Integer
        Public dwCountryID As Integer
        Public dwCountryCode As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxAreaCode + 1)> _
        Public szAreaCode As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPhoneNumber + 1)> _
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
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szScript As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szAutodialDll As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szAutodialFunc As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDeviceType + 1)> _
        Public szDeviceType As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDeviceName + 1)> _
        Public szDeviceName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPadType + 1)> _
        Public szX25PadType As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxX25Address + 1)> _
        Public szX25Address As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxFacilities + 1)> _
        Public szFacilities As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxUserData + 1)> _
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
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxPath)> _
        Public szCustomDialDll As String
        Public dwVpnStrategy As Integer
        Public dwOptions2 As Integer
        Public dwOptions3 As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxDnsSuffix)> _
        Public szDNSSuffix As String
        Public dwTcpWindowSize As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> _
        Public szPrerequisitePbk As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=RAS_MaxEntryName + 1)> _
        Public szPrerequisiteEntry As String
        Public dwRedialCount As Integer
        Public dwRedialPause As Integer
    End Class

    <DllImport("rasapi32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function RasEnumDevices(ByVal lpRasDevInfo As IntPtr, ByRef lpcb As UInteger, ByRef lpcDevices As UInteger) As UInteger
    End Function

    ''' <summary>
    ''' Uses a two-call pattern: the first call only reports the bytes needed in lpcb. A buffer of
    ''' that size is then allocated, the first record's dwSize is set, and the call is repeated to
    ''' fill the buffer. Returns Nothing if the second call fails.
    ''' </summary>
    Public Shared Function GetDevices() As CRasDevInfo()
        Dim lpcb As UInteger
        Dim lpcDevices As UInteger

        ' The result is ignored because this call only serves to report the sizes.
        RasEnumDevices(IntPtr.Zero, lpcb, lpcDevices)
        Dim lpRasDevInfo, lpa As IntPtr

        lpRasDevInfo = Runtime.InteropServices.Marshal.AllocHGlobal(CInt(lpcb))
        ' lpa keeps the start address, since lpRasDevInfo moves forward in the loop and
        ' FreeHGlobal needs the original pointer.
        lpa = lpRasDevInfo

        Dim x, r As Integer
        Dim devices(0) As CRasDevInfo
        devices(0) = New CRasDevInfo
        ' Only the first record's dwSize is written. The API reads it to learn which record layout
        ' the caller uses.
        Runtime.InteropServices.Marshal.WriteInt32(lpRasDevInfo, Runtime.InteropServices.Marshal.SizeOf(devices(0)))
        r = RasEnumDevices(lpRasDevInfo, lpcb, lpcDevices)
        If r = 0 Then
            ' With zero devices the upper bound becomes -1, which gives an empty array, and the
            ' loop does not run.
            ReDim devices(lpcDevices - 1)

            For x = 0 To lpcDevices - 1

                devices(x) = New CRasDevInfo
                Runtime.InteropServices.Marshal.PtrToStructure(lpRasDevInfo, devices(x))

                ' Records are read back to back at the managed size. With two devices of S bytes
                ' each, the second is read at start + S. ToInt64 keeps the address arithmetic
                ' whole on 64-bit.
                lpRasDevInfo = New IntPtr(lpRasDevInfo.ToInt64() + Runtime.InteropServices.Marshal.SizeOf(devices(x)))
            Next

            Runtime.InteropServices.Marshal.FreeHGlobal(lpa)
            Return devices
        Else
            Runtime.InteropServices.Marshal.FreeHGlobal(lpa)
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Ansi marshalling sends the strings as single bytes, which matches the default ANSI layout of
    ''' CRASENTRYNAME.
    ''' </summary>
    <DllImport("rasapi32.dll", CharSet:=CharSet.Ansi)> _
    Public Shared Function RasGetEntryProperties(ByVal lpszPhoneBook As String, ByVal szEntry As String, ByVal lpbEntry As IntPtr, ByRef lpdwEntrySize As Integer, ByVal lpb As IntPtr, ByVal _
        lpdwSize As Integer) As Integer
    End Function
    ''' <summary>
    ''' The entry is passed as a raw byte array, so the bytes laid out by StructureToPtr reach the
    ''' API unchanged.
    ''' </summary>
    <DllImport("rasapi32.dll", CharSet:=CharSet.Ansi)> _
    Public Shared Function RasSetEntryProperties(ByVal lpszPhonebook As String, ByVal lpszEntry As String, ByVal lpRasEntry As Byte(), ByVal dwEntryInfoSize As UInteger, _
                                                 <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpbDeviceInfo As String, ByVal dwDeviceInfoSize As UInteger) As UInteger
    End Function


    ''' <summary>
    ''' Both lookups write into a 512-character buffer filled with nulls, and the text is whatever
    ''' comes before the first null. For example, if "Port busy" is written, InStr gives 10 and Left
    ''' returns 9 characters.
    ''' </summary>
    Public Shared Function VBRASErrorHandler(ByRef rtn As Integer) As String
        Dim strHold As String
        Dim temp As Integer

        strHold = New String(vbNullChar, 512)


        ' Codes above 600 are looked up with RasGetErrorString; 600 and below go to FormatMessage.
        If rtn > 600 Then
            RasGetErrorString(rtn, strHold, 512)
        Else
            FormatMessage(&H1000, 0, rtn, 0, strHold, 512, 0)
        End If

        ' InStr is 1-based and returns 0 when no null is found, which also takes the branch that
        ' returns the code as text.
        temp = InStr(strHold, vbNullChar)
        ' A null in the first position means no text was produced. In that case the code itself
        ' is returned.
        If temp > 1 Then

            VBRASErrorHandler = Left(strHold, temp - 1)
        Else

            VBRASErrorHandler = rtn.ToString()

        End If
    End Function

    ''' <summary>
    ''' VBByRefStr lets the API write into the preallocated strHold buffer, and the result is copied
    ''' back to the caller's String.
    ''' </summary>
    Public Declare Function RasGetErrorString Lib "rasapi32.dll" Alias "RasGetErrorStringA" ( _
        ByVal uErrorValue As Integer, _
        <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszErrorString As String, _
        ByRef cBufSize As Integer) As Integer


    Public Declare Function FormatMessage Lib "kernel32" Alias "FormatMessageA" ( _
        ByVal dwFlags As Integer, _
        ByRef lpSource As Integer, _
        ByVal dwMessageId As Integer, _
        ByVal dwLanguageId As Integer, _
        <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpBuffer As String, _
        ByVal nSize As Integer, _
        ByRef Arguments As Integer) As Integer

    'dial up connection


    Public Shared Function CreateDialupConnection(ByVal EntryName As String, ByVal DeviceIndex As Integer, ByVal PhoneNumber As String) As Integer
        ' CreateDialupConnection asks for the entry size, fills a record with the chosen device,
        ' IP over PPP and the phone number, then writes it under EntryName. It returns 0 on
        ' success; any other return is a RAS code, which is also logged.
        Dim lpbybuffer() As Byte
        Dim lpdwSize As Integer
        Dim lpRasEntry As CRASENTRYNAME
        Dim nFail As Integer
        Dim nPtr As IntPtr

        lpRasEntry = New CRASENTRYNAME
        ' With every argument Nothing, this call only reports the required entry size in lpdwSize.
        ' 603 is the result expected here; any other code is logged and returned before anything
        ' is written.
        nFail = RasGetEntryProperties(Nothing, Nothing, Nothing, lpdwSize, Nothing, Nothing)

        If nFail <> 603 Then
            WriteLog(VBRASErrorHandler(nFail))
            Return nFail
        End If


        ' dwSize comes from the API rather than from the managed layout, so the API sees the size
        ' it expects.
        lpRasEntry.dwSize = lpdwSize
        ' DeviceIndex indexes the array returned by GetDevices. An index outside it, or a Nothing
        ' result, throws instead of returning a code.
        lpRasEntry.szDeviceName = GetDevices()(DeviceIndex).szDeviceName
        lpRasEntry.szDeviceType = GetDevices()(DeviceIndex).szDeviceType
        lpRasEntry.dwNetProtocols = RASNetProtocols.RASNP_Ip
        lpRasEntry.dwFramingProtocol = RasFramingProtocols.RASFP_Ppp
        lpRasEntry.dwfOptions = RasEntryOptions.RASEO_SpecificNameServers Or RasEntryOptions.RASEO_IpHeaderCompression Or RasEntryOptions.RASEO_RemoteDefaultGateway Or RasEntryOptions.RASEO_SwCompression Or RasEntryOptions.RASEO_PreviewUserPw Or RasEntryOptions.RASEO_ShowDialingProgress
        lpRasEntry.szLocalPhoneNumber = PhoneNumber

        ' The structure is marshalled to unmanaged memory and copied out as bytes, which go to
        ' RasSetEntryProperties as they are: as a string they would end at the first zero byte.
        nPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(lpdwSize + 1)
        System.Runtime.InteropServices.Marshal.StructureToPtr(lpRasEntry, nPtr, True)
        ReDim lpbybuffer(lpdwSize + 1)
        ' Copies the marshalled record out of unmanaged memory into the byte array passed below.
        System.Runtime.InteropServices.Marshal.Copy(nPtr, lpbybuffer, 0, lpdwSize + 1)

        System.Runtime.InteropServices.Marshal.FreeHGlobal(nPtr)
        _str = String.Join("", lpbybuffer.Select(Function(byt) Chr(byt).ToString()).ToArray())

        ' A Nothing phonebook selects the default phonebook. The same lpdwSize reported by the
        ' size query is passed as the entry size.
        nFail = RasSetEntryProperties(Nothing, EntryName, lpbybuffer, lpdwSize, IntPtr.Zero, Nothing)
        If nFail <> 0 Then
            WriteLog(VBRASErrorHandler(nFail))
        End If
        Return nFail

    End Function

    ''' <summary>
    ''' Shared across all instances. Each CreateDialupConnection call overwrites it with the entry
    ''' bytes as text, one character per byte.
    ''' </summary>
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> _
    Private Shared _str As String


    ''' <summary>
    ''' EntryName and TargetIP are fixed in the constructor. TargetIP is the address pinged to judge
    ''' whether the link is up.
    ''' </summary>
    Private _entry_name As String
    Private _target_ip As String
    ''' <summary>
    ''' Set by Dial and read by the timer callback for the dialing timeout.
    ''' </summary>
    Private _timeout_seconds As Integer
    ''' <summary>
    ''' Ticks are 100 ns units, so seconds × 10^7 is compared with the elapsed ticks. For example,
    ''' 90 s is 900,000,000 ticks.
    ''' </summary>
    Private _starting_ticks As Long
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

    Public Sub New(ByVal EntryName As String, ByVal TargetIP As String)
        _entry_name = EntryName
        _target_ip = TargetIP
    End Sub

    ''' <summary>
    ''' Created stopped, with infinite due time and period. Dial starts it, and it is stopped on
    ''' dialing timeout, on loss of the link, or in Disconnect. The callback runs on thread-pool
    ''' threads.
    ''' </summary>
    Private _timer As New System.Threading.Timer(AddressOf _check_local_IP_list, _timer, System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)

    ''' <summary>
    ''' Returns without waiting for a connection. The outcome arrives later as Connected or
    ''' DialingTimedOut from the timer callback.
    ''' </summary>
    Public Sub Dial(Optional TimeOut_Seconds As Integer = 90)
        dun_status = DUN_ST.Dialing
        _timeout_seconds = TimeOut_Seconds
        _starting_ticks = Now.Ticks
        ' The first check runs after 10 s, which gives the dial script time before pinging starts;
        ' checks then run every second.
        _timer.Change(10 * 1000, 1 * 1000)
        ' Wait False makes Shell return at once instead of waiting for the script.
        Shell(My.Application.Info.DirectoryPath & "\DUN-Dial.bat", AppWinStyle.Hide, False, -1)
        WriteLog(" Shell end")
    End Sub

    ''' <summary>
    ''' Blocks the caller. It reruns DUN-Disc.bat while TargetIP still answers a 500 ms ping, until
    ''' it stops answering or TimeOut_Seconds passes, then raises DisconnectionTimedOut or
    ''' Disconnected.
    ''' </summary>
    Public Sub Disconnect(Optional TimeOut_Seconds As Integer = 30)
        WriteLog("Disconnect in clsDUN")
        Dim starting_ticks As Long = Now.Ticks
        While My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping((TargetIP), 500)
            WriteLog("Disconnect in clsDUN" & TargetIP)
            Shell(My.Application.Info.DirectoryPath & "\DUN-Disc.bat", AppWinStyle.Hide, False, -1)
            ' Pumps window messages during the loop, which matters when this runs on a UI thread.
            System.Windows.Forms.Application.DoEvents()
            ' 10 ^ 7 is a Double, so the comparison is done in floating point. With the default of
            ' 30 s, the bound is 300,000,000 ticks.
            If (Now.Ticks - starting_ticks) > (TimeOut_Seconds * 10 ^ 7) Then Exit While
        End While
        ' Reachability is checked again after the loop, which separates leaving by timeout from
        ' leaving because the target stopped answering.
        If My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping((TargetIP), 500) Then
            RaiseEvent DisconnectionTimedOut(Me, New EventArgs)
        Else
            RaiseEvent Disconnected(Me, New EventArgs)
            ' Stops polling and clears the counters so the next Dial starts fresh.
            _timer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
            tick_count = 0
            timeout_counter = 0
            dun_status = DUN_ST.Disconnected
        End If

    End Sub

    ''' <summary>
    ''' The first four events are raised on thread-pool threads, either from the timer callback or,
    ''' for Disconnected, from Disconnect on the caller's thread. Handlers that touch UI must
    ''' marshal to their own thread.
    ''' </summary>
    Public Event Connected(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event Disconnected(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ConnectionTimedOut(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event DialingTimedOut(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event DisconnectionTimedOut(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' tick_count counts consecutive failed checks while Connected. timeout_counter counts how many
    ''' times that run passed 20.
    ''' </summary>
    Private tick_count As Long
    Private timeout_counter As Long

    ''' <summary>
    ''' TryEnter skips a tick instead of queueing it while an earlier tick is still pinging, so
    ''' ticks never overlap.
    ''' </summary>
    Private ReadOnly _pass_lock As New Object
    ''' <summary>
    ''' The first matching branch wins: reachable and not yet Connected raises Connected; still
    ''' Dialing past the timeout stops the timer; unreachable while Connected counts failures;
    ''' reachable while Connected resets the counters.
    ''' </summary>
    Private Sub _check_local_IP_list(ByVal state As Object)
        If Not System.Threading.Monitor.TryEnter(_pass_lock) Then Return
        Try
            If ((My.Computer.Network.IsAvailable) AndAlso (My.Computer.Network.Ping((TargetIP), 500)) AndAlso (dun_status <> DUN_ST.Connected)) Then
                ' A due time of 1 ms runs the next check almost at once, then every second.
                _timer.Change(1, 1 * 1000)
                dun_status = DUN_ST.Connected
                RaiseEvent Connected(Me, New EventArgs)
            ElseIf ((dun_status = DUN_ST.Dialing) AndAlso ((Now.Ticks - _starting_ticks) > (TimeOut_Seconds * 10 ^ 7))) Then
                _timer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
                RaiseEvent DialingTimedOut(Me, New EventArgs)
            ElseIf (Not (My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping((TargetIP), 500)) AndAlso dun_status = DUN_ST.Connected) Then
                tick_count += 1
                ' At one check per second, ConnectionTimedOut fires on the 21st and 42nd
                ' consecutive failures. The 63rd sets Disconnected and stops the timer, so about a
                ' minute passes without a reply.
                If tick_count > 20 Then
                    tick_count = 0
                    timeout_counter += 1
                    If timeout_counter > 2 Then
                        timeout_counter = 0
                        _timer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
                        dun_status = DUN_ST.Disconnected
                        RaiseEvent Disconnected(Me, New EventArgs)
                    Else
                        RaiseEvent ConnectionTimedOut(Me, New EventArgs)
                    End If
                End If
            ElseIf My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping((TargetIP), 500) AndAlso dun_status = DUN_ST.Connected Then
                ' Any successful ping clears both counters, so only consecutive failures count.
                tick_count = 0
                timeout_counter = 0
            End If
        Finally
            ' Exit is in Finally, so the lock is released even if an event handler throws.
            System.Threading.Monitor.Exit(_pass_lock)
        End Try
    End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the timer stops further callbacks from being scheduled.
        _timer.Dispose()
        MyBase.Finalize()
    End Sub

#End Region

End Class
