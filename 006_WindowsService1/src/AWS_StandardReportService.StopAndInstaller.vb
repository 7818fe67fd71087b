' Stops the report service's timers and records the stop, keeps a pipe-separated list of
' "name:version" entries in the registry, and installs the service. OnStop disables two timers,
' then writes a stop entry to the database log and the local log. UpdateCheckListReg reads the
' list with GetRegKey, replaces or appends one entry, and writes the whole list back with
' SetRegKey. ProjectInstaller registers the service to start automatically under LocalSystem.
' After the base install it writes a description and a service type under the service's registry
' key and creates a Parameters subkey, which Uninstall deletes before the base uninstall removes
' the service.
Imports System.Threading
Imports System.Timers
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Deployment.Application
Imports System.Security.Cryptography

Partial Public Class AWS_StandardReportService
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Each timer is disabled in its own Try, so a failure on the first still lets the second timer
    ''' stop and the stop still be logged.
    ''' </summary>
    Protected Overrides Sub OnStop()
        Try
            Me.tmrGenerateStandardReport.Enabled = False
        Catch ex As Exception
            WriteLogStandardReports("tmrGenerateStandardReport stop err" & ex.Message)
        End Try
        Try
            Me.tmrstartOperation.Enabled = False
        Catch ex As Exception
            WriteLogStandardReports("tmrstartOperation stop err" & ex.Message)
        End Try


        ' The timestamp uses a 24-hour clock, for example "2020/01/31 14:05:09".
        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Service stoped")
        WriteLogStandardReports("stop")
    End Sub

    ''' <summary>
    ''' Example: a stored "A:1|B:2" with AppName "B" and ver "3" becomes "A:1|B:3"; with "C" and "1"
    ''' it becomes "A:1|B:2|C:1"; an empty stored value becomes just "C:1".
    ''' </summary>
    Public Sub UpdateCheckListReg(ByVal AppName As String, ByVal ver As String)
        ' Any exception is logged and then swallowed, so callers get no sign that the registry was not updated.
        Try
            Dim newstr As String
            Dim strArr() As String
            Dim CheckListStr As String
            Dim found As Boolean = False
            CheckListStr = ""
            CheckListStr = GetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg")
            If CheckListStr <> "" Then
                strArr = Split(CheckListStr, "|")
                For i As Integer = 0 To strArr.Count - 1
                    ' Empty pieces from "||" or a trailing "|" are dropped, so "A:1||B:2|" is
                    ' rewritten as "A:1|B:2".
                    If strArr(i) <> "" Then
                        ' Only an entry whose name before the colon equals AppName is replaced
                        ' with "AppName:ver"; if none matches, it is appended after the loop.
                        If strArr(i).Split(":"c)(0) = AppName Then
                            strArr(i) = AppName & ":" & ver
                            found = True
                        End If
                        If i = 0 Then
                            newstr = newstr & strArr(i)
                        Else
                            newstr = newstr & "|" & strArr(i)
                        End If
                    End If

                Next
                If Not found Then
                    ' A separator is added only when earlier entries exist, so no leading "|"
                    ' appears.
                    If newstr <> "" Then newstr = newstr & "|"
                    newstr = newstr & AppName & ":" & ver
                End If
                SetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg", newstr)
            Else
                SetRegKey("Software\Lordabex\AWS\Config", "UpdateCheckListReg", AppName & ":" & ver)
            End If
        Catch ex As Exception
            WriteLogStandardReports("UpdateCheckListReg err" & ex.Message)
        End Try
    End Sub

End Class


''' <summary>
''' RunInstaller(True) lets installer tools such as InstallUtil find and run this class.
''' </summary>
<System.ComponentModel.RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer


    ''' <summary>
    ''' Kept as a field so Install and Uninstall can use its ServiceName to locate the service's
    ''' registry key.
    ''' </summary>
    Private si As New System.ServiceProcess.ServiceInstaller

    ''' <summary>
    ''' Written to the service's registry key as "Description" during Install.
    ''' </summary>
    Private m_Description As String
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

#Region " Component Designer generated code "

    Public Sub New()
        MyBase.New()

        Description = "This service has been developed by Lordabex Co. software developers to protect essential servises that used by DataCollector."
        ' Instantiate installers for process and services.
        Dim process As New System.ServiceProcess.ServiceProcessInstaller()

        ' The service runs on the local System account.
        process.Account = System.ServiceProcess.ServiceAccount.LocalSystem

        ' Replaces the instance made by the field initializer; only this one is added to
        ' Installers.
        si = New System.ServiceProcess.ServiceInstaller
        ' ServiceName must equal those on ServiceBase derived classes.    
        si.ServiceName = "AWS_StandardReportService"
        si.DisplayName = "AWS_StandardReportService"

        ' Automatic makes the service start at system boot without a manual start.
        si.StartType = ServiceProcess.ServiceStartMode.Automatic

        ' Add installers to collection. Order is not important.
        Installers.AddRange(New System.Configuration.Install.Installer() {process, si})

    End Sub

    'Installer overrides

    Public Overrides Sub Install(ByVal v_IDstateserver As System.Collections.IDictionary)

        ' The base install runs first because it creates the Services\<name> key that the steps
        ' below open and change.
        MyBase.Install(v_IDstateserver)

        Dim subkeySystem As Microsoft.Win32.RegistryKey = Nothing
        Dim subkeycontrolSet As Microsoft.Win32.RegistryKey = Nothing
        Dim subkeyServices As Microsoft.Win32.RegistryKey = Nothing
        Dim subkeyServiceName As Microsoft.Win32.RegistryKey = Nothing
        Dim argsKey As Microsoft.Win32.RegistryKey = Nothing
        ' Errors are logged and rethrown, so a failed registry step rolls back the service
        ' installation.
        Try
            ' The path is opened one level at a time; only the service's own key is opened
            ' writable, as it is the only key changed.
            Dim keyHKLM As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            subkeySystem = keyHKLM.OpenSubKey("System")
            subkeycontrolSet = subkeySystem.OpenSubKey("CurrentControlSet")
            subkeyServices = subkeycontrolSet.OpenSubKey("Services")
            ' OpenSubKey returns Nothing when the key does not exist, so the SetValue below would
            ' then throw and the installation would fail.
            subkeyServiceName = subkeyServices.OpenSubKey(si.ServiceName, True)


            subkeyServiceName.SetValue("Description", m_Description)
            ' 272 is 0x10 (own-process service) plus 0x100 (interactive process) in the Windows
            ' service type flags.
            subkeyServiceName.SetValue("Type", 272, Microsoft.Win32.RegistryValueKind.DWord) ' 16 & 256 
            '************************************************
            ' Here we create a subkey whose name is "Parameters"
            ' under the registry key 'HKLM\SYSTEM\CurrentControlSet\Services\' + ServiceName
            '*************************************************

            argsKey = subkeyServiceName.CreateSubKey("Parameters")
            ' subkeyServices is not closed here; the Finally block closes it along with the other
            ' keys.
            argsKey.Close()
            subkeyServiceName.Close()
            subkeycontrolSet.Close()
            subkeySystem.Close()

        Catch e As Exception
            ' Inform the user that an error occured. Use the application log.

            My.Application.Log.WriteEntry("An exception was thrown during service installation:" + ControlChars.CrLf + e.ToString(), TraceEventType.Error)
            ' Inform the user that an error occured. Use console.
            Console.WriteLine("An exception was thrown during service installation:" + ControlChars.CrLf + e.ToString())
            ' Throw without an argument keeps the original stack trace for the installer's
            ' rollback log.
            Throw
        Finally
            If argsKey IsNot Nothing Then argsKey.Close()
            If subkeyServiceName IsNot Nothing Then subkeyServiceName.Close()
            If subkeyServices IsNot Nothing Then subkeyServices.Close()
            If subkeycontrolSet IsNot Nothing Then subkeycontrolSet.Close()
            If subkeySystem IsNot Nothing Then subkeySystem.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Errors here are logged but not rethrown, so a missing Parameters key does not stop the
    ''' service from being removed.
    ''' </summary>
    Public Overrides Sub Uninstall(ByVal v_IDstateserver As System.Collections.IDictionary)
        Dim subkeySystem As Microsoft.Win32.RegistryKey = Nothing
        Dim subkeycontrolSet As Microsoft.Win32.RegistryKey = Nothing
        Dim subkeyServices As Microsoft.Win32.RegistryKey = Nothing
        Dim subkeyServiceName As Microsoft.Win32.RegistryKey = Nothing
        Try
            Dim keyHKLM As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            subkeySystem = keyHKLM.OpenSubKey("System")
            subkeycontrolSet = subkeySystem.OpenSubKey("CurrentControlSet")
            subkeyServices = subkeycontrolSet.OpenSubKey("Services")
            subkeyServiceName = subkeyServices.OpenSubKey(si.ServiceName, True)
            ' DeleteSubKeyTree throws if Parameters does not exist; the Catch below absorbs that.
            subkeyServiceName.DeleteSubKeyTree("Parameters")
            subkeyServiceName.Close()
            subkeycontrolSet.Close()
            subkeySystem.Close()
        Catch e As Exception
            ' Inform the user that an error occured. Use the application log.
            My.Application.Log.WriteEntry("Exception encountered while uninstalling service:" + ControlChars.CrLf + e.ToString(), TraceEventType.Error)
            ' Inform the user that an error occured. Use console.
            Console.WriteLine("Exception encountered while uninstalling service:" + ControlChars.CrLf + e.ToString())
        Finally
            If subkeyServiceName IsNot Nothing Then subkeyServiceName.Close()
            If subkeyServices IsNot Nothing Then subkeyServices.Close()
            If subkeycontrolSet IsNot Nothing Then subkeycontrolSet.Close()
            If subkeySystem IsNot Nothing Then subkeySystem.Close()
            ' Placed in Finally so the service is unregistered even when the registry cleanup
            ' failed.
            MyBase.Uninstall(v_IDstateserver)

        End Try

    End Sub

#End Region 'Installer Overrides

End Class
