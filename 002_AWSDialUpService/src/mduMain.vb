' Process-wide state and helpers. Module fields hold the current station's settings and the shared
' clsWeatherStation and clsDataBase instances, and the registry and logging routines serve the
' rest of the program. The connection string and WMOCode are read from HKEY_LOCAL_MACHINE once,
' when the module is initialized, so registry changes take effect only after a restart. WriteLog
' serializes writers with a busy flag and appends to a per-day file. The Resources module lazily
' builds a ResourceManager for the assembly's embedded resources.
Imports Microsoft.Win32
Imports System.IO
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Windows.Forms
Public Module mduMain


#Region "Class Objects & Constances"
    Public CurrentReportType As ReportTypeType
    Public Enum ReportTypeType
        Station = 1
        onDate = 2
    End Enum
    ''' <summary>
    ''' Registry path under HKEY_LOCAL_MACHINE that SetRegKey, GetRegKey and every configuration
    ''' read in this code use.
    ''' </summary>
    Public Const regAdd = "Software\Lordabex\AWS\Config"
    Public thisStation As New clsWeatherStation
    ''' <summary>
    ''' Built once from the registry connection string; clsDataBase methods read
    ''' DatabaseLayer.ConnectionString, which makes this instance the common source of that string.
    ''' </summary>
    Public DatabaseLayer As New clsDataBase(GetRegKey(regAdd, "ICSDBConnectionString"))
    Public stName As String
    ''' <summary>
    ''' Appending "" turns a missing value (Nothing) into an empty string, so Val returns 0 instead
    ''' of failing; Val also stops at the first non-digit, e.g. "12abc" becomes 12.
    ''' </summary>
    Public stWmocode As Long = Val(GetRegKey(regAdd, "WMOCode") & "")
    Public stChannelNum As Integer
    Public stIKoCode As String
    Public stLattittude As String
    Public stProvince As String
    Public stLongtude As String
    Public stHeight As Double
    Public stType As String
    Public stTypeOfCommunicationName As String
    Public dtCrystalReport As New DataTable
#End Region

#Region "Registry"
    Public Sub SetRegKey(ByVal KeyAddress As String, ByVal DataName As String, ByVal Value As Object)
        Try
            Dim hKLM, hRegKey As RegistryKey
            hKLM = Registry.LocalMachine
            ' CreateSubKey opens the key or creates the whole path. Writing under
            ' HKEY_LOCAL_MACHINE needs administrative rights, and any failure is ignored without a
            ' trace.
            hRegKey = hKLM.CreateSubKey(KeyAddress)
            hRegKey.SetValue(DataName, Value)
            hRegKey.Close()
            hKLM.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns "" on any failure, such as a missing subkey, and Nothing when the subkey exists but
    ''' the value name does not.
    ''' </summary>
    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String)
        Try
            Dim hKLM, hRegKey As RegistryKey
            Dim objResult As Object
            hKLM = Registry.LocalMachine
            ' Opened read-only; a missing subkey gives Nothing here, and the GetValue call then
            ' throws into the Catch.
            hRegKey = hKLM.OpenSubKey(KeyAddress, False)
            objResult = hRegKey.GetValue(DataName)
            hRegKey.Close()
            hKLM.Close()
            Return objResult
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

#Region "Loging"
    ''' <summary>
    ''' True while one caller is writing; it is taken only while holding logLock.
    ''' </summary>
    Dim busy_logfile As Boolean = False
    Private ReadOnly logLock As New Object
    Public Sub WriteLog(ByVal log As String)
        Dim FolderName As String = ""
        ' Spins until the flag is free and takes it under the lock; DoEvents keeps window messages
        ' flowing on the waiting thread.
        Do
            SyncLock logLock
                If Not busy_logfile Then busy_logfile = True : Exit Do
            End SyncLock
            Application.DoEvents()
        Loop
        Try
            ' LoggingPath is concatenated without a separator, so it must end in a backslash; the
            ' folder is named by day in yyyyMMdd form.
            FolderName = Format(Now, "yyyyMMdd")
            If Not Directory.Exists(GetRegKey(regAdd, "LoggingPath") & FolderName) Then
                Directory.CreateDirectory(GetRegKey(regAdd, "LoggingPath") & FolderName)
            End If
        Catch ex As Exception

        End Try
        Try
            ' Opens in append mode, so each call adds one timestamped line to the day's file.
            Using objStreamWriter As New StreamWriter(GetRegKey(regAdd, "LoggingPath") & FolderName & "\" & ("AWS_DialUp_Service" & Format(Now, "yyyy_MM_dd")) & ".txt", True)
                objStreamWriter.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
            End Using
        Catch ex As Exception
            ' If the normal log can't be written, the failure message goes to a separate error
            ' file in the same folder; if that also fails, the entry is dropped.
            Try
                Using ObjectStreamWriter As New StreamWriter(GetRegKey(regAdd, "LoggingPath") & FolderName & "\" & ("AWS_DialUp_Service__Error_" & Format(Now, "yyyy_MM_dd")) & ".txt", True)
                    ObjectStreamWriter.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & "SYSAVEL-AWSLogs:" & ex.Message)
                End Using
            Catch ex1 As Exception

            End Try
        Finally
            ' Runs on every path so that the next waiting caller can proceed.
            busy_logfile = False
        End Try
    End Sub
#End Region

End Module
Namespace My.Resources
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Nothing by default, in which case lookups use the current thread's UI culture.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Created on first access and cached, so later lookups reuse the same instance.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("AWS_DialUp_Service.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace
