' Registers the program as a Windows service that starts automatically under the LocalSystem
' account, and edits the service's registry entry around the standard installer steps. The
' constructor builds the process and service installers, which the base Installer then runs.
' Install lets those installers create the service key first, then writes a description, a Type
' value and an empty Parameters subkey under it. Uninstall deletes Parameters before the base
' class removes the service. Both paths close every registry key they opened through CloseKeys.
Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.ServiceProcess

<RunInstaller(True)> Public Class ProjectInstaller
    Inherits Installer
    Private si As ServiceInstaller
    ''' <summary>
    ''' Holds the text that Install writes as the service's Description registry value; it is set in
    ''' the constructor.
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

    Public Sub New()
        si = New ServiceInstaller
        Description = "This service has been developed by Northwind Systems software developers to sending standard reports to province Data collector."
        Dim ins As New ServiceProcessInstaller
        ins.Account = ServiceAccount.LocalSystem
        si = New ServiceInstaller

        ' Install and Uninstall also use ServiceName as the subkey name under Services, so
        ' changing it changes which registry key they open.
        si.ServiceName = "AWS Report Sender Service"
        si.DisplayName = "AWS Report Sender Service"
        si.StartType = ServiceStartMode.Automatic

        Me.Installers.AddRange(New Installer() {ins, si})
    End Sub



    Public Overrides Sub Install(ByVal v_IDstateserver As System.Collections.IDictionary)
        Dim sk1 As Microsoft.Win32.RegistryKey = Nothing
        Dim sk2 As Microsoft.Win32.RegistryKey = Nothing
        Dim sk3 As Microsoft.Win32.RegistryKey = Nothing
        Dim sk4 As Microsoft.Win32.RegistryKey = Nothing
        Dim HKLM As Microsoft.Win32.RegistryKey = Nothing
        Try
            ' The base install must run first because it creates the service key opened below;
            ' without it sk3 would be Nothing and SetValue would throw.
            MyBase.Install(v_IDstateserver)
            HKLM = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System")
            sk1 = HKLM.OpenSubKey("CurrentControlSet")
            sk2 = sk1.OpenSubKey("Services")
            ' The key is opened writable (True) because values and a subkey are written beneath
            ' it.
            sk3 = sk2.OpenSubKey(si.ServiceName, True)
            sk3.SetValue("Description", m_Description)
            sk3.SetValue("Type", 272, Microsoft.Win32.RegistryValueKind.DWord)
            sk4 = sk3.CreateSubKey("Parameters")
            sk4.Close()
            sk3.Close()
            sk2.Close()
            sk1.Close()
            HKLM.Close()
        Catch ex As Exception
            My.Application.Log.WriteEntry("An exception was thrown during service installation:" & vbCrLf & ex.ToString, TraceEventType.Error)
            Console.WriteLine("An exception was thrown during service installation:" & vbCrLf & ex.ToString)
            ' Rethrowing lets the installer framework see the failure and roll back the
            ' installation.
            Throw
        Finally
            CloseKeys(sk4, sk3, sk2, sk1, HKLM)
        End Try
    End Sub

    Public Overrides Sub Uninstall(ByVal v_IDstateserver As System.Collections.IDictionary)
        Dim sk1 As Microsoft.Win32.RegistryKey = Nothing
        Dim sk2 As Microsoft.Win32.RegistryKey = Nothing
        Dim sk3 As Microsoft.Win32.RegistryKey = Nothing
        Dim HKLM As Microsoft.Win32.RegistryKey = Nothing
        Try
            HKLM = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System")
            sk1 = HKLM.OpenSubKey("CurrentControlSet")
            sk2 = sk1.OpenSubKey("Services")
            sk3 = sk2.OpenSubKey(si.ServiceName, True)
            ' DeleteSubKeyTree throws if Parameters is missing; the Catch below logs this and
            ' uninstalling continues.
            sk3.DeleteSubKeyTree("Parameters")
            sk3.Close()
            sk2.Close()
            sk1.Close()
            HKLM.Close()
        Catch ex As Exception
            My.Application.Log.WriteEntry("Exception encountered while uninstalling service:" & vbCrLf & ex.ToString, TraceEventType.Error)
            Console.WriteLine("Exception encountered while uninstalling service:" & vbCrLf & ex.ToString)
        Finally
            CloseKeys(sk3, sk2, sk1, HKLM)
            ' The base Uninstall runs in Finally, so the service is removed even if the registry
            ' cleanup failed.
            MyBase.Uninstall(v_IDstateserver)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing entries are skipped, so this can run after a failure partway through opening the
    ''' chain, when the later keys were never assigned.
    ''' </summary>
    Private Shared Sub CloseKeys(ByVal ParamArray keys() As Microsoft.Win32.RegistryKey)
        For Each key As Microsoft.Win32.RegistryKey In keys
            If key IsNot Nothing Then key.Close()
        Next
    End Sub

End Class
