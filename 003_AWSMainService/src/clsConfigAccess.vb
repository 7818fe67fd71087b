' Maps a setting name to one value under an HKEY_LOCAL_MACHINE subkey. A read upper-cases the
' name, picks the matching Case, opens the subkey read-only, fetches the value and, for numeric
' and Boolean items, converts it with CLng, CByte or CBool before closing the subkey, while the
' hive root is closed in Finally. The one-argument GetConfigItem reads from the path held in
' m_key_address, set by the constructor or Key_Address, and the two-argument overload takes the
' path on every call and knows every name the first one does plus several more. SetConfigItem
' writes any name as text, creating the path if needed, so items read without conversion return
' what it stored as strings.
Imports Microsoft.Win32

''' <summary>
''' Reads and writes service settings as values under a subkey of HKEY_LOCAL_MACHINE. Each read
''' catches its own errors and falls back to the default written in that case.
''' </summary>
Public Class clsConfigAccess
    ' ##########################################################################
    Private m_key_address As String
    ' ##########################################################################
    Public Sub New(ByVal key_address As String)
        ' The path is relative to HKEY_LOCAL_MACHINE. With the parameterless constructor it stays
        ' Nothing, OpenSubKey fails inside each case, and every item returns its default.
        Me.m_key_address = key_address

    End Sub
    ' ##########################################################################
    Public Sub New()

    End Sub
    ' ##########################################################################
    Public Property Key_Address As String
        Get
            ' Only the one-argument GetConfigItem uses this path. The overloads that take
            ' KeyAddress ignore it.
            Return m_key_address
        End Get
        Set(ByVal value As String)
            ' Changing the path affects later reads only, since no value is cached.
            m_key_address = value
        End Set
    End Property
    ' ##########################################################################
    Public Function GetConfigItem(ByVal item As String) As Object
        ' ------------------------------------
        Dim reg_path As String = m_key_address
        ' Registry.LocalMachine is the hive root; each branch opens its own subkey from it with
        ' writable set to False, so reads need only read access to that subkey.
        Dim regkey As RegistryKey = Registry.LocalMachine
        ' ------------------------------------
        Try
            ' ------------------------------------------------------------
            Select Case UCase(item)
                ' Each item has three outcomes. If the key is missing, rk is Nothing, the inner
                ' Try throws and the default is returned. If only the value is missing, GetValue
                ' returns Nothing, which CLng, CByte and CBool turn into 0 or False rather than
                ' the default. If the stored text cannot be converted, the conversion throws and
                ' the default is returned.
                Case "MIN-TUNE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CLng(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = 0 : End Try
                ' A stored path is returned exactly as written, so whether it ends in a backslash
                ' depends on the stored text; only the fallback is known to end in one.
                Case "GDP_OBSV_PATH" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "D:\GdP_Service\ObservationsRadome\" : End Try
                Case "READLOGRATIO"
                    ' CByte accepts 0 to 255 only. A stored "300" overflows and yields the default
                    ' 5.
                    Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CByte(rk.GetValue(item)) : rk.Close() : Catch ex As Exception
                        ' With the key present but no value stored, CByte(Nothing) gives 0, so the
                        ' ratio is 0 rather than 5; 5 appears only when the key cannot be opened
                        ' or the text is out of range or not numeric.
                        GetConfigItem = 5 : End Try
                Case "AANDERAA-CHANNELS-GUIDE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "LORDABEX" : End Try
                Case "VAISALA-TCONLINE-GUIDE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "LORDABEX" : End Try
                Case "ICSDBCONNECTIONSTRING" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "Data Source=.;Initial Catalog=ICSDB;User ID=sa;Password=YOUR_PASSWORD" : End Try
                ' Items read without conversion come back as whatever type the registry holds
                ' (String for REG_SZ, Integer for REG_DWORD), or as Nothing when the value is
                ' absent, so callers must convert them.
                Case "COMPORT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "COM1" : End Try
                ' CBool accepts the text True or False in any letter case and also numbers,
                ' treating nonzero as True, so a REG_DWORD 1, the text "1" and the text "true" all
                ' enable RTS; text such as "yes" throws and gives the fallback False.
                Case "RTSENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                Case "BAUDRATE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "9600" : End Try
                Case "STATIONNAME" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "StationName" : End Try
                ' STATIONNAME, WMOCODE and VENDOR fall back to their own names as text, so a
                ' result equal to "WMOCode" marks a key that could not be opened, while a missing
                ' value gives Nothing.
                Case "WMOCODE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "WMOCode" : End Try
                Case "VENDOR" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "Vendor" : End Try
                ' Both names read the single value IKAOID, so a value stored under the name
                ' IKAOCODE is never read here.
                Case "IKAOCODE", "IKAOID" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue("IKAOID") : rk.Close() : Catch ex As Exception : GetConfigItem = "IKAOID" : End Try
                Case "STATIONTYPE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "SYNOPTIC" : End Try

                ' A missing value reads as False here, not True. True comes back only when the key
                ' cannot be opened or the text is not a Boolean.
                Case "SENDERLOGGINGENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                Case "MAINLOGGINGENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                Case "LOGGINGPATH" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "C:\" : End Try
                ' LOGGINGPATH and LOCALLOGS are separate values with separate fallbacks, so
                ' changing one does not move the other.
                Case "LOCALLOGS" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "D:\Logs\" : End Try
                ' CByte of a missing value gives 0, not 1. The default 1 applies only when the key
                ' is missing or the text does not convert.
                Case "MODULE_COUNT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CByte(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = 1 : End Try
                ' A stored "1500" gives 1500 and a missing value gives 0; 1000 is used only when
                ' the key is missing or the text is not a number. CLng rounds a fractional text
                ' such as "2.5" to the even value 2.
                Case "ONLINESAMPLINGINTERVAL" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CLng(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = 1000 : End Try
                ' DATABITS, PARITY and HANDSHAKING come back uncast; their fallbacks describe 8
                ' data bits, no parity and no handshaking, all in text form.
                Case "DATABITS" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "8" : End Try
                Case "PARITY" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "N" : End Try
                Case "HANDSHAKING" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "NONE" : End Try
                ' The value is returned uncast, and the fallback text "1" equals
                ' ProtocolList.ShaftSE7000N once a caller converts it to Long.
                Case "PROTOCOLID" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "1" : End Try
                Case "LOGREADINGENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                'Server @IP @Port
                Case "SERVERIP" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "127.0.0.1" : End Try
                Case "SERVERPORT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "5500" : End Try
                ' VISUAL BUOY LOGGER SERVICE
                Case "SYNCH_DCS" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                ' Unlike SENDER_MAINTASK_INTERVAL there is no zero check, so a missing value gives
                ' an interval of 0, and 3 is used only when the key is missing or the text does
                ' not convert.
                Case "SYNCHDCSINTERVAL" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CLng(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = 3 : End Try
                Case "FTPALIASNAME" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "/LOGS/" : End Try
                ' Like the station identity items, FTPUSER and FTPPASSWORD fall back to their own
                ' names as text.
                Case "FTPUSER" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "FTPUSER" : End Try
                Case "FTPPASSWORD" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "FTPPASSWORD" : End Try

                Case "SENDER_MAINTASK_INTERVAL"
                    Try
                        Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False)
                        GetConfigItem = CLng(rk.GetValue(item))
                        ' Zero is replaced, whether it was stored or came from a missing value
                        ' (CLng(Nothing) is 0), so the interval is never 0. A stored "2500" gives
                        ' 2500; "0" or no value gives 10000.
                        If GetConfigItem = 0 Then GetConfigItem = 10000
                        rk.Close()
                    Catch ex As Exception
                        ' This fallback also covers a missing key and non-numeric text such as
                        ' "abc". A negative text such as "-5" passes the zero check and is
                        ' returned as -5.
                        GetConfigItem = 10000
                    End Try
                ' Opt-in: False when the key is missing, when the value is absent and when the
                ' text is not a Boolean; only a stored true value enables it.
                Case "AUTOSETLOGGERCLOCK" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                ' The value name LastReadOut matches LASTREADOUT because registry value names
                ' ignore case. The stored readout comes back as its stored type, usually text,
                ' while the fallback is the Boolean False, so callers must check the type before
                ' parsing it as a time.
                Case "LASTREADOUT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue("LastReadOut") : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                ' Read without CBool, so a stored "True" arrives as the String "True" while the
                ' fallback is the Boolean False; callers must convert before testing it.
                Case "HASEXTREMEVALUE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                Case "FORMULALOGSHOW" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(reg_path, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                ' ------------------------------------------------------------

                Case Else
                    ' Names not listed return an empty string, not an error. Matching ignores case
                    ' because of UCase, and Windows value names also ignore case, so "comport"
                    ' reads COMPORT.
                    GetConfigItem = ""
            End Select

        Catch ex As Exception
            GetConfigItem = "???"
        Finally
            ' Runs after every branch, including Case Else.
            regkey.Close()
        End Try
    End Function
    ' ##########################################################################
    Public Function GetConfigItem(ByVal KeyAddress As String, ByVal item As String) As Object
        ' ------------------------------------
        Dim regkey As RegistryKey = Registry.LocalMachine
        ' ------------------------------------
        Try
            ' ------------------------------------------------------------
            Select Case UCase(item)
                ' This overload reads from the path given on each call. It also knows items such
                ' as the event log flag, coordinates, readout times and buoy folder, which the
                ' one-argument form answers with an empty string.
                Case "EVENTLOGMAINSERVICE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                ' LONG and LAT are returned as stored, without numeric conversion. Their default
                ' is the string "00.0000".
                Case "LONG" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "00.0000" : End Try
                ' LAT keeps its stored type like LONG, so a text value must be parsed by the
                ' caller before use as a number.
                Case "LAT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "00.0000" : End Try
                ' Converted with CBool, so both an absent value and a key that cannot be opened
                ' read as False.
                Case "JALBETEC-ADV-CMD" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                ' The fallback 0 equals what CLng makes of a missing value, so every kind of
                ' absence reads as 0.
                Case "MIN-TUNE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CLng(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = 0 : End Try
                ' The three readout items are written by SetConfigItem as text and read back here
                ' unchanged, so the format CStr gave the value at write time is what readers must
                ' parse; the fallbacks share one fixed timestamp text.
                Case "GPS-LASTREADOUT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "1990/01/01 00:00:00" : End Try
                Case "HIW-LASTREADOUT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "1990/01/01 00:00:00" : End Try
                Case "HIS-LASTREADOUT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "1990/01/01 00:00:00" : End Try
                Case "BUOY-DATAFOLDER" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "D:\BUOY-DATAFOLDER\" : End Try
                ' ----------------- >
                Case "GDP_OBSV_PATH" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "D:\GdP_Service\ObservationsRadome\" : End Try
                Case "READLOGRATIO"
                    Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CByte(rk.GetValue(item)) : rk.Close() : Catch ex As Exception
                        GetConfigItem = 5 : End Try
                Case "AANDERAA-CHANNELS-GUIDE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "LORDABEX" : End Try
                Case "VAISALA-TCONLINE-GUIDE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "LORDABEX" : End Try
                Case "ICSDBCONNECTIONSTRING" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "Data Source=.;Initial Catalog=ICSDB;User ID=sa;Password=YOUR_PASSWORD" : End Try
                Case "COMPORT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "COM1" : End Try
                Case "RTSENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                Case "BAUDRATE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "9600" : End Try
                Case "STATIONNAME" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "StationName" : End Try
                Case "WMOCODE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "WMOCode" : End Try
                Case "VENDOR" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "Vendor" : End Try
                Case "IKAOCODE", "IKAOID" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue("IKAOID") : rk.Close() : Catch ex As Exception : GetConfigItem = "IKAOID" : End Try
                Case "STATIONTYPE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "SYNOPTIC" : End Try
                Case "SENDERLOGGINGENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                ' Known only to this overload; the one-path overload answers this name with an
                ' empty string.
                Case "REPORTSENDERLOGGINGENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                Case "MAINLOGGINGENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                Case "LOGGINGPATH" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "C:\" : End Try
                Case "LOCALLOGS" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "D:\Logs\" : End Try
                Case "MODULE_COUNT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CByte(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = 1 : End Try
                Case "ONLINESAMPLINGINTERVAL" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CLng(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = 1000 : End Try
                Case "DATABITS" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "8" : End Try
                Case "PARITY" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "N" : End Try
                Case "HANDSHAKING" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "NONE" : End Try
                Case "PROTOCOLID" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "1" : End Try
                Case "LOGREADINGENABLED" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                'Server @IP @Port
                Case "SERVERIP" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "127.0.0.1" : End Try
                Case "SERVERPORT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "5500" : End Try
                ' VISUAL BUOY LOGGER SERVICE
                Case "SYNCH_DCS" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = True : End Try
                Case "SYNCHDCSINTERVAL" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CLng(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = 3 : End Try
                Case "FTPALIASNAME" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "/LOGS/" : End Try
                Case "FTPUSER" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "FTPUSER" : End Try
                Case "FTPPASSWORD" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "FTPPASSWORD" : End Try

                Case "SENDER_MAINTASK_INTERVAL"
                    Try
                        Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False)
                        GetConfigItem = CLng(rk.GetValue(item))
                        ' Same zero rule as the one-path overload: 0 or no value gives 10000.
                        If GetConfigItem = 0 Then GetConfigItem = 10000
                        rk.Close()
                    Catch ex As Exception
                        GetConfigItem = 10000
                    End Try
                Case "REPORT_SENDER_MAINTASK_INTERVAL"
                    Try
                        Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False)
                        GetConfigItem = CLng(rk.GetValue(item))
                        ' Same rule as the sender interval: "0" or no value gives 10000, and
                        ' "3000" gives 3000.
                        If GetConfigItem = 0 Then GetConfigItem = 10000
                        rk.Close()
                    Catch ex As Exception
                        GetConfigItem = 10000
                    End Try
                ' Converted with CBool, so logs are cleared only when a true value is stored;
                ' absence in any form reads as False.
                Case "CLEAR-LOGS" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                Case "NEWPRODUCTSPATH" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "D:\NewProducts\" : End Try
                ' The fallback is the same empty string Case Else returns, so an unreadable key, a
                ' missing value read as Nothing, and an unknown name are hard to tell apart.
                Case "UPDATECHECKLISTREG" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = "" : End Try
                Case "AUTOSETLOGGERCLOCK" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                Case "LASTREADOUT" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue("LastReadOut") : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                Case "HASEXTREMEVALUE" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                Case "FORMULALOGSHOW" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = CBool(rk.GetValue(item)) : rk.Close() : Catch ex As Exception : GetConfigItem = False : End Try
                ' The About window's contact values, as stored; empty when missing.
                Case "WEBSITE", "EMAIL", "PHONE", "COMPANYNAME" : Try : Dim rk As RegistryKey = regkey.OpenSubKey(KeyAddress, False) : GetConfigItem = rk.GetValue(item, "") : rk.Close() : Catch ex As Exception : GetConfigItem = "" : End Try
                ' ------------------------------------------------------------

                Case Else
                    ' Unknown names give an empty string here too, the same result as an absent
                    ' contact value.
                    GetConfigItem = ""
            End Select

        Catch ex As Exception
            GetConfigItem = "???"
        Finally
            regkey.Close()
        End Try
    End Function
    ' ##########################################################################
    Public Function SetConfigItem(ByVal KeyAddress As String, ByVal item As String, ByVal Value As Object) As Long
        ' ------------------------------------
        Dim regkey As RegistryKey = Registry.LocalMachine
        ' ------------------------------------
        Try
            ' ------------------------------------------------------------
            Select Case UCase(item)
                ' CreateSubKey builds the whole path when it is missing. Every value is stored as
                ' text through CStr, so True becomes "True", and the readers turn it back with
                ' CLng, CByte or CBool. Returns 0 on success and 1 when the key or value cannot be
                ' written.
                Case "HIS-LASTREADOUT" : Try : Dim rk As RegistryKey = regkey.CreateSubKey(KeyAddress) : rk.SetValue(item, CStr(Value)) : rk.Close() : SetConfigItem = 0 : Catch ex As Exception : SetConfigItem = 1 : End Try
                ' SetValue with a String writes a REG_SZ value, so a setting first created as
                ' REG_DWORD becomes text after one write, and readers that skip conversion then
                ' return a String instead of an Integer.
                Case "HIW-LASTREADOUT" : Try : Dim rk As RegistryKey = regkey.CreateSubKey(KeyAddress) : rk.SetValue(item, CStr(Value)) : rk.Close() : SetConfigItem = 0 : Catch ex As Exception : SetConfigItem = 1 : End Try
                ' A Date passed as Value is turned into text by CStr using the current culture,
                ' and that text is exactly what the KeyAddress overload of GetConfigItem later
                ' returns for the readout items.
                Case "GPS-LASTREADOUT" : Try : Dim rk As RegistryKey = regkey.CreateSubKey(KeyAddress) : rk.SetValue(item, CStr(Value)) : rk.Close() : SetConfigItem = 0 : Catch ex As Exception : SetConfigItem = 1 : End Try
                ' Neither GetConfigItem overload has a LASTHOUR case, so reading this name back
                ' through them gives an empty string.
                Case "LASTHOUR" : Try : Dim rk As RegistryKey = regkey.CreateSubKey(KeyAddress) : rk.SetValue(item, CStr(Value)) : rk.Close() : SetConfigItem = 0 : Catch ex As Exception : SetConfigItem = 1 : End Try
                ' Any other name is written the same way as the named cases, so a new setting
                ' needs no new case here. A Nothing value is stored as an empty string.
                Case Else : Try : Dim rk As RegistryKey = regkey.CreateSubKey(KeyAddress) : rk.SetValue(item, CStr(Value)) : rk.Close() : SetConfigItem = 0 : Catch ex As Exception : SetConfigItem = 1 : End Try
            End Select
            ' ------------------------------------------------------------

        Catch ex As Exception
            SetConfigItem = "???"
        Finally
            regkey.Close()
        End Try
    End Function
    ' ##########################################################################
End Class
