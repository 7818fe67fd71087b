' Updates a set of locally installed components from a SOAP update service and shows the progress
' in a grid. Button1_Click calls StartToCheckUpdate. That method reads each component's
' "version|folder" entry from the Versions registry key and asks the service for the latest
' version. Each outdated component goes to Download, which fetches the file, stops the watchdog
' service and the component, copies or extracts the file into the folder, runs it through
' Parsefile when it is a script, and restarts both. The outcome is stored as
' "installed|latest|status" under the UpdateStatus key, and Form1_Load reads those values back
' into the grid. All of this runs on the UI thread, and Application.DoEvents calls keep Timer1's
' spinner animating while it works.
Imports System
Imports System.IO
Imports System.IO.Directory
Imports System.Environment
Imports Microsoft.Win32.Registry
Imports SharpCompress
Imports SharpCompress.Archives
Imports SharpCompress.Common
Imports SharpCompress.Readers
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.ServiceModel

Public Class Updater
    ''' <summary>
    ''' One value read from the Versions key: the value name, the version before "|", and the folder
    ''' after it. The folder is joined directly to a file name, so it must end with a path separator
    ''' for files to land inside it.
    ''' </summary>
    Public Structure SOFT_VER
        Public SOFT_Name As String
        Public SOFT_Ver As String
        Public SOFT_Path As String
    End Structure
    ''' <summary>
    ''' One value read from the UpdateStatus key, split as "installed|latest|status", exactly as
    ''' StartToCheckUpdate saves it through Save_Update_Status.
    ''' </summary>
    Public Structure SOFT_VER_update
        Public SOFT_Name As String
        Public SOFT_InstalledVer As String
        Public SOFT_LastdVer As String
        Public SOFT_UpdateStatus As String
    End Structure


    ''' <summary>
    ''' Spinner rotation in degrees, stepped by 5 per tick and kept between 5 and 360.
    ''' </summary>
    Public DrawAngle As Integer
    ''' <summary>
    ''' Tick counter for the spinner, cycling 0 to 71 so it always fits in a Byte.
    ''' </summary>
    Public LCounter As Byte = 0
    Public Soft_list As New List(Of SOFT_VER)
    Public Soft_list_update As New List(Of SOFT_VER_update)
    ''' <summary>
    ''' Configuration key that holds LastUpdateTime and the database connection string read by
    ''' Parsefile.
    ''' </summary>
    Public Const regAdd = "Software\Lordabex\AWS\Config"
    ''' <summary>
    ''' Parsefile resets this to False and sets it to True when a script batch fails with an error
    ''' it does not tolerate. StartToCheckUpdate reads it afterwards to decide whether to show the
    ''' script log path.
    ''' </summary>
    Private flag As Boolean = False

    Public Sub StartToCheckUpdate()
        Try
            DGRD.Rows.Clear()
        Catch ex As Exception

        End Try
        Application.DoEvents()

        ' Returns 0 when the key was read and 1 when reading failed, for example when OpenSubKey
        ' returns Nothing for a missing key and GetValueNames then throws.
        Dim A As Integer = Load_Version_List("Software\Lordabex\AWS\Config\Versions", Soft_list)
        If A = 0 Then
            For I As Integer = 0 To Soft_list.Count - 1

                Application.DoEvents()
                ' True when no installed version is recorded, or when the recorded version is
                ' older than the one the service reports.
                If NeedToUpdate(Soft_list(I).SOFT_Name, Soft_list(I).SOFT_Ver) Then

                    WriteLogs("NeedToUpdate = " & Soft_list(I).SOFT_Name)

                    Try
                        DGRD.Rows.Add()
                        DGRD.Rows(I).Cells("ProgramName").Value = Soft_list(I).SOFT_Name

                    Catch ex As Exception
                        WriteLogs("DGRD err: " & ex.Message)
                    End Try


                    ' StatusMSG is passed ByRef and overwritten at each stage of Download, so the
                    ' grid shows the last stage reached, such as "could not stop service" when
                    ' Download returns 6.
                    Dim StatusMSG As String = ""

                    StatusMSG = "Downloading..."
                    ' The URL is the UpdateServer setting followed by the service's link, and
                    ' Download names the local file after the text after the last "/" of that URL.
                    Dim downstat As Long = Download(My.Settings.UpdateServer & GetUpdateLink(Soft_list(I).SOFT_Name), Soft_list(I).SOFT_Name, Soft_list(I).SOFT_Path, StatusMSG)

                    Try

                        DGRD.Rows(I).Cells("UpdateStatus").Value = StatusMSG
                        DGRD.Rows(I).Cells("InstalledVersion").Value = Soft_list(I).SOFT_Ver
                        ' Each GetUpdateVersions call is a separate web service request, so this
                        ' row and the saved status below each query the server again.
                        DGRD.Rows(I).Cells("LastVersion").Value = GetUpdateVersions(Soft_list(I).SOFT_Name)

                        ' The saved installed version is the value read before this update ran,
                        ' not the version that was just installed.
                        Save_Update_Status(Soft_list(I).SOFT_Name, Soft_list(I).SOFT_Ver & "|" & GetUpdateVersions(Soft_list(I).SOFT_Name) & "|" & StatusMSG)

                    Catch ex As Exception

                    End Try

                    Try
                        ' Only entries whose name contains "script" get the link, and only when
                        ' the last Parsefile run set flag. The link is the same daily SPLogs file
                        ' that WriteSPLogs appends to.
                        If (Soft_list(I).SOFT_Name.Contains("script") And flag = True) Then
                            DGRD.Rows(I).Cells("ErrorLink").Value = My.Application.Info.DirectoryPath & "\log\SPLogs_" & Format(Date.Now, "MMdd") & ".txt"
                        Else


                        End If
                    Catch ex As Exception

                    End Try
                Else
                    ' Current components still get a row, so row indexes stay aligned with
                    ' Soft_list.
                    Try
                        DGRD.Rows.Add()
                        DGRD.Rows(I).Cells("ProgramName").Value = Soft_list(I).SOFT_Name

                        DGRD.Rows(I).Cells("UpdateStatus").Value = "Don't need Update."
                        DGRD.Rows(I).Cells("InstalledVersion").Value = Soft_list(I).SOFT_Ver
                        DGRD.Rows(I).Cells("LastVersion").Value = GetUpdateVersions(Soft_list(I).SOFT_Name)

                    Catch ex As Exception
                        WriteLogs("DGRD err: " & ex.Message)
                    End Try

                End If
            Next
        ElseIf A = 1 Then
            WriteLogs("Load_Version_List return error")
        End If
        ' Reached on success and on failure alike, since Load_Version_List errors are only logged.
        lblWait.Text = "steps finished."
    End Sub
    ''' <summary>
    ''' Return codes: 0 success, 1 unexpected error, 5 download failed, 6 stop or restart failed, 7
    ''' copy failed, 8 extraction failed. The steps run in a fixed order: download, stop services,
    ''' copy or extract, run the script, restart services, record the update time.
    ''' </summary>
    Public Function Download(ByVal address As String, ByVal EXEname As String, ByVal destination As String, ByRef StatusMSG As String) As Long

        'Download from the internet
        Application.DoEvents()
        Try
            Dim filename As String

            Try
                Dim f() As String = split(address, "/")
                filename = f(f.Count - 1)
            Catch
                Dim filename1() As String = (address.Split("/"))
                filename = filename1(filename1.Length - 1)
            End Try

            Try

                ' Saves into the AWSDownload folder under the application directory with no
                ' credentials, no progress UI, a 150000 ms timeout, and overwrite on.
                My.Computer.Network.DownloadFile(address, My.Application.Info.DirectoryPath & "\AWSDownload\" & filename, "", "", False, 150000, True)
                StatusMSG = "Downloaded"
            Catch ex As Exception
                StatusMSG = "Download Error 5"
                Return 5
            End Try
            Dim stopstatus As Long
            StatusMSG = "stoping service..."
            ' Services are stopped before any copy so the component's files can be replaced.
            stopstatus = stopsrvices(EXEname)
            If stopstatus = 0 Then
                StatusMSG = "stoped service"
            Else
                StatusMSG = "could not stop service"
                Return 6
            End If

            Try
                StatusMSG = " Copy and extarcting..."
                ' Tests use Contains, not an extension check. A name containing ".exe" is only
                ' copied. A name containing ".rar" or ".zip" is copied and then extracted. Any
                ' other file, such as a script, is not copied and is read later from the download
                ' folder.
                If filename.Contains(".exe") Then
                    'باینری
                    My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\AWSDownload\" & filename, destination & filename, True)
                ElseIf filename.Contains(".rar") Or filename.Contains(".zip") Then
                    'فایل کمپرس
                    My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\AWSDownload\" & filename, destination & filename, True)
                    Try
                        Dim l As System.ServiceProcess.ServiceController
                        ' When the component has a service, extraction happens only if that
                        ' service reports Stopped. Otherwise it is logged and skipped, and the
                        ' method still continues to the success status below. With no matching
                        ' service, the archive is extracted straight away.
                        l = FindService(ConvertVersioNnAmeToExeName(EXEname))
                        If l IsNot Nothing Then
                            If l.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                                Using archive As IArchive = ArchiveFactory.Open(destination & filename)
                                    For Each entry As IArchiveEntry In archive.Entries
                                        If Not entry.IsDirectory Then
                                            ' ExtractFullPath keeps the archive's folder layout
                                            ' under the destination, and Overwrite replaces files
                                            ' already there.
                                            entry.WriteToDirectory(destination, New ExtractionOptions() With {.ExtractFullPath = True, .Overwrite = True})
                                        End If
                                    Next
                                End Using
                            Else
                                WriteLogs("ERROR IN EXTRACTING AND IS NOT STOPED")
                            End If
                        Else
                            Using archive As IArchive = ArchiveFactory.Open(destination & filename)
                                For Each entry As IArchiveEntry In archive.Entries
                                    If Not entry.IsDirectory Then
                                        entry.WriteToDirectory(destination, New ExtractionOptions() With {.ExtractFullPath = True, .Overwrite = True})

                                    End If

                                Next
                            End Using
                        End If
                    Catch ex As Exception
                        StatusMSG = "can not extarcting"

                        Return 8
                    End Try
                End If
                StatusMSG = "Stop and copy and extract files successfully."

            Catch ex As Exception
                StatusMSG = " copy files failed 7."
                Return 7
            End Try

            'read target file and execution
            Try
                ' Any file name containing "sp" is run as SQL. Join blocks this method until
                ' Parsefile finishes, so the restart below happens only after every batch has run.
                ' Parsefile receives the bare file name and opens it from the download folder.
                If filename.Contains("sp") Then
                    Dim scriptThread = New Thread(Sub() Parsefile(filename))
                    scriptThread.Start()
                    scriptThread.Join()
                End If

                StatusMSG = "Script reader successful."
            Catch ex As Exception
                StatusMSG = "Script reader error."
            End Try


            Dim startstatus As Long
            ' The watchdog and the component are restarted even when script execution failed.
            startstatus = startsrvices(EXEname)
            If startstatus = 0 Then
                If EXEname.Contains("script") Then
                    StatusMSG = "script read"
                Else
                    StatusMSG = "started service"
                End If

            Else
                ' Entries named with "script" keep the "script read" status when the start fails,
                ' but still return 6.
                If EXEname.Contains("script") Then
                    StatusMSG = "script read"
                    Return 6
                Else
                    StatusMSG = "could not start service"
                    Return 6
                End If

            End If
            Try
                ' Records the completion time under the configuration key as "yyyy/MM/dd HH:mm".
                Call mdlUpdate.SetRegKey(regAdd, "LastUpdateTime", Format(Now(), "yyyy/MM/dd HH:mm"))
            Catch ex As Exception
                WriteLogs("can not save LastUpdateTime " & ex.Message)
            End Try

            ' On full success the status shown for the component is this completion timestamp.
            StatusMSG = Now.ToString("yyyy/MM/dd HH:mm")
            Return 0
        Catch ex As Exception
            ' Any unexpected error still tries to bring the watchdog and the component back up
            ' before reporting code 1.
            startsrvices(EXEname)
            StatusMSG = "Unknown Error"
            Return 1
        End Try


    End Function

    ''' <summary>
    ''' Stops the watchdog service first and then the component. Returns 0 on success, 1 if killing
    ''' the desktop process failed, and 2 if stopping the service failed, then waits 30 seconds
    ''' before returning 0.
    ''' </summary>
    Public Function stopsrvices(ByVal exename As String) As Long
        Application.DoEvents()
        Dim t As System.ServiceProcess.ServiceController

        Try


            ' FindService returns Nothing when the watchdog is not installed. The Status read then
            ' throws, and the error is only logged, so the component is still stopped.
            t = FindService("WatchDogService")
            If t.Status = ServiceProcess.ServiceControllerStatus.Running Then
                t.Stop()
                t.Refresh()

            End If


        Catch ex As Exception

            WriteLogs("can not stop WatchDogService")
        End Try

        ' One component, the name mapped from MIVENEX.EXE, runs as a desktop process, so every
        ' process with that name is killed instead of stopping a service.
        If ConvertVersioNnAmeToExeName(exename) = "AWS Plus" Then
            Try

                Dim GETPROCESS() As Process
                GETPROCESS = Process.GetProcessesByName("AWS Plus")
                For Each proc As Process In GETPROCESS

                    If proc.ProcessName = "AWS Plus" Then
                        proc.Kill()
                    End If

                Next proc
            Catch ex As Exception
                WriteLogs("can not close AWS Plus 1")
                Return 1
            End Try
        Else
            Try

                t = FindService(ConvertVersioNnAmeToExeName(exename))
                If (t IsNot Nothing) Then
                    If t.Status = ServiceProcess.ServiceControllerStatus.Running Then
                        ' ServiceController.Stop only sends the request, and Refresh only re-reads
                        ' the status. The fixed delay below gives the service time to actually
                        ' reach Stopped before Download checks it.
                        t.Stop()
                        t.Refresh()
                        WriteLogs(exename & "stop")
                    End If
                End If

            Catch ex As Exception
                WriteLogs("can not close " & exename & " 2")
                Return 2
            End Try
        End If
        ' Blocks for 30000 ms while still pumping UI messages.
        delay(30000)
        Return 0
    End Function

    ''' <summary>
    ''' Starts the watchdog first, then the component. Returns 0 on success and 8 on failure,
    ''' including when the component has no installed service, because FindService then returns
    ''' Nothing and reading Status throws.
    ''' </summary>
    Public Function startsrvices(ByVal exename As String) As Long
        Application.DoEvents()
        Dim t As System.ServiceProcess.ServiceController
        Try


            t = FindService("WatchDogService")

            If t.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                t.Start()
                t.Refresh()

            End If
        Catch ex As Exception

            WriteLogs("can not start WatchDogService")
        End Try

        If ConvertVersioNnAmeToExeName(exename) = "AWS Plus" Then
            Try
                ' The desktop process is launched from the folder part (after "|") of its Versions
                ' registry value, for example "3.1|C:\Apps\" launches "C:\Apps\" followed by the
                ' exe name.
                Dim splitstr() As String = Split(GetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS Plus.exe").ToString(), "|")
                Process.Start(splitstr(1) & "AWS Plus.exe")
                WriteLogs("update aws plus")
                Return 0
            Catch ex As Exception
                WriteLogs("can not open AWS Plus")
                Return 8
            End Try
        Else
            Try


                t = FindService(ConvertVersioNnAmeToExeName(exename))

                If t.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                    t.Start()
                    t.Refresh()
                End If
                Return 0
            Catch ex As Exception
                WriteLogs("can not start " & exename)
                Return 8
            End Try
        End If
    End Function

    ''' <summary>
    ''' Scans every installed service for an exact, case-sensitive ServiceName match. Returns
    ''' Nothing when no service matches or when the service list cannot be read.
    ''' </summary>
    Private Function FindService(ByVal servicename As String) As ServiceController
        Dim sc() As ServiceController
        Try
            sc = ServiceProcess.ServiceController.GetServices
        Catch ex As Exception
            Return Nothing
        End Try
        For Each t As ServiceController In sc
            If t.ServiceName = servicename Then Return t
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Busy-waits on the wall clock while calling DoEvents. Ticks are 100 ns, so ms × 10^4 ticks;
    ''' 30000 ms is 3 × 10^8 ticks.
    ''' </summary>
    Public Sub delay(ByVal ms As Long)
        Dim sw As Long = Now.Ticks
        While Now.Ticks - sw < ms * Math.Pow(10, 4)
            Application.DoEvents()

        End While
    End Sub

    ''' <summary>
    ''' Known executable names are matched case-insensitively to fixed service names. Any other name
    ''' has underscores replaced by spaces and its last four characters dropped, so "My_Tool.exe"
    ''' becomes "My Tool".
    ''' </summary>
    Public Function ConvertVersioNnAmeToExeName(ByVal versionname As String) As String
        Dim tempVersion As String = UCase(versionname)
        If tempVersion = "AWS_MAIN_SERVICE.EXE" Then
            Return "AWS Main Service"
        ElseIf tempVersion = "AWS_REPORT_SENDER_SERVICE.EXE" Then
            Return "AWS Report Sender Service"
        ElseIf tempVersion = "AWS_SENDER_SERVICE.EXE" Then
            Return "AWS Sender Service"
        ElseIf tempVersion = "AWS_DIALUP_SERVICE.EXE" Then
            Return "AWS_DialUp_Service"
        ElseIf tempVersion = "AWS_STANDARDREPORTSERVICE.EXE" Then
            Return "AWS_StandardReportService"
        ElseIf tempVersion = "GENERATEDAILYPARAMETER.EXE" Then
            Return "GenerateDailyParameter"
        ElseIf tempVersion = "MIVENEX.EXE" Then
            Return "AWS Plus"
        ElseIf tempVersion = "WATCHDOGSERVICE.EXE" Then
            Return "WatchDogService"
        Else

            versionname = Replace(versionname, "_", " ")
            Return Mid(versionname, 1, versionname.Length - 4)
        End If
    End Function
    ''' <summary>
    ''' Reads every value under the given HKLM key into VerList and returns 0, or 1 if the key
    ''' cannot be read. VerList is cleared first, so after a failure it holds only the entries read
    ''' before the error.
    ''' </summary>
    Public Function Load_VersionUpdate_List(ByVal KeyAddress As String, ByRef VerList As List(Of SOFT_VER_update)) As Long
        Dim indexFlag As Integer = 0
        Dim Key As Microsoft.Win32.RegistryKey = Nothing
        Dim SubKey As Microsoft.Win32.RegistryKey = Nothing
        Dim Response As Long
        Dim tmp_VerList As New SOFT_VER_update
        Dim tmpStr() As String


        Try
            VerList.Clear()
        Catch ex As Exception

        End Try
        Try
            SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyAddress)
            For Each valuename In SubKey.GetValueNames
                tmpStr = Split(SubKey.GetValue(valuename), "|")
                tmp_VerList.SOFT_Name = valuename
                ' If a value has fewer than three parts, all three fields are blanked, even parts
                ' that were present. For example, "1.0|2.0" gives three empty strings.
                Try
                    tmp_VerList.SOFT_InstalledVer = tmpStr(0)
                    tmp_VerList.SOFT_LastdVer = tmpStr(1)
                    tmp_VerList.SOFT_UpdateStatus = tmpStr(2)
                Catch ex As Exception
                    tmp_VerList.SOFT_InstalledVer = ""
                    tmp_VerList.SOFT_LastdVer = ""
                    tmp_VerList.SOFT_UpdateStatus = ""
                End Try

                ' SOFT_VER_update is a Structure, so Add stores a copy and reusing tmp_VerList for
                ' the next value does not change entries already added.
                VerList.Add(tmp_VerList)

            Next
            Response = 0
        Catch ex As Exception
            Return 1
        End Try
        Return Response
    End Function
    ''' <summary>
    ''' Same read pattern as Load_VersionUpdate_List, but for "version|folder" values from the
    ''' Versions key.
    ''' </summary>
    Public Function Load_Version_List(ByVal KeyAddress As String, ByRef VerList As List(Of SOFT_VER)) As Long
        Dim indexFlag As Integer = 0
        Dim Key As Microsoft.Win32.RegistryKey = Nothing
        Dim SubKey As Microsoft.Win32.RegistryKey = Nothing
        Dim Response As Long
        Dim tmp_VerList As New SOFT_VER
        Dim tmpStr() As String


        Try
            VerList.Clear()
        Catch ex As Exception

        End Try
        Try
            SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyAddress)
            For Each valuename In SubKey.GetValueNames
                tmpStr = Split(SubKey.GetValue(valuename), "|")
                tmp_VerList.SOFT_Name = valuename
                ' A value with no "|" fails on tmpStr(1), so both the version and the folder are
                ' blank. NeedToUpdate then treats that component as needing an update.
                Try
                    tmp_VerList.SOFT_Ver = tmpStr(0)
                    tmp_VerList.SOFT_Path = tmpStr(1)

                Catch ex As Exception
                    tmp_VerList.SOFT_Ver = ""
                    tmp_VerList.SOFT_Path = ""
                End Try

                VerList.Add(tmp_VerList)

            Next
            Response = 0
        Catch ex As Exception
            Return 1
        End Try
        Return Response
    End Function
    ''' <summary>
    ''' Stores the status under the UpdateStatus key with the component name as the value name.
    ''' Form1_Load reads this key back.
    ''' </summary>
    Public Function Save_Update_Status(ByVal KeyItem As String, ByVal status As String) As Long
        SetRegKey("Software\Lordabex\AWS\Config\UpdateStatus", KeyItem, status)
    End Function


    ''' <summary>
    ''' Creates a new service client for each call. On failure it shows a message box and returns
    ''' Nothing, so an unreachable server can raise several message boxes per component.
    ''' </summary>
    Public Function GetUpdateVersions(ByVal exename As String) As String
        Try
            Dim client As New UpdateService.WebServiceSoapClient()
            Return client.Get_Version(exename)
        Catch ex As Exception
            MsgBox("Access to the server is not Possible.")
        End Try
    End Function
    Public Function GetUpdateLink(ByVal exename As String) As String
        Try
            Dim client As New UpdateService.WebServiceSoapClient()
            Return client.Get_Link(exename)
        Catch ex As Exception
            MsgBox("Access to the server is not Possible.")
        End Try
    End Function

    ''' <summary>
    ''' Returns False when neither branch applies, which means the installed version is current.
    ''' </summary>
    Public Function NeedToUpdate(ByVal softName As String, ByVal version As String) As Boolean
        If version = "" Then
            Return True
        ElseIf IsOlderVersion(version, GetUpdateVersions(softName)) Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Compares as System.Version when both strings parse, so "1.2" is older than "1.10". Otherwise
    ''' it falls back to string comparison. When the server returned Nothing, latest becomes ".0"
    ''' and fails to parse, and installed &lt; Nothing compares against "" and gives False, so no
    ''' update is triggered.
    ''' </summary>
    Private Function IsOlderVersion(ByVal installed As String, ByVal latest As String) As Boolean
        Dim a As System.Version = Nothing
        Dim b As System.Version = Nothing
        ' A one-number version such as "9" reads as "9.0".
        If System.Version.TryParse(installed & IIf(InStr(installed, ".") = 0, ".0", ""), a) AndAlso System.Version.TryParse(latest & IIf(InStr(latest, ".") = 0, ".0", ""), b) Then
            Return a < b
        End If
        Return installed < latest
    End Function
    ''' <summary>
    ''' Runs a downloaded SQL script against the database. The text is split into batches on lone GO
    ''' lines, and each batch is executed. An "already an object named" error is retried once after
    ''' rewriting CREATE to ALTER for procedures, functions, views and triggers. Duplicate-column
    ''' and existing-default errors are ignored. Other errors are logged and set flag. At the end,
    ''' the Versions "script" value is updated.
    ''' </summary>
    Public Function Parsefile(ByVal exename As String) As Boolean
        Try
            flag = False
            Application.DoEvents()
            ' This method runs on the worker thread started in Download, so cross-thread control
            ' checks are turned off.
            Control.CheckForIllegalCrossThreadCalls = False
            Dim blnReExecute As Boolean = False
            ' These headers are removed only when they appear as these exact CRLF-separated lines,
            ' matching the way readtext joins lines below.
            Dim ScriptReplace1 = "SET ANSI_NULLS ON" & vbCrLf & "GO" & vbCrLf & "SET QUOTED_IDENTIFIER ON" & vbCrLf & "GO"
            Dim ScriptReplace2 = "USE [ICSDB]" & vbCrLf & "GO"
            Dim FN As String = My.Application.Info.DirectoryPath & "\AWSDownload\" & exename
            Dim readtext = ""
            Dim fs As FileStream = Nothing
            Dim sr As StreamReader = Nothing
            Try

                fs = New FileStream(FN, FileMode.Open, FileAccess.Read, FileShare.Read)
                sr = New StreamReader(fs)
                ' Each line is prefixed with CRLF, so the text starts with an empty line and
                ' always uses CRLF endings for the regexes below.
                Do While sr.EndOfStream <> True
                    readtext = readtext & vbCrLf & sr.ReadLine
                Loop
            Catch ex As Exception

            End Try


            readtext = readtext.Replace(ScriptReplace1, "")
            readtext = readtext.Replace(ScriptReplace2, "")
            ' Test is used only to choose between batch mode and single mode. Any "GO" substring
            ' selects batch mode, and splitting still only cuts at lines that hold GO alone.
            Dim Test As String = UCase(readtext)
            sr.Close()
            fs.Close()

            'دریافت یک مقدار از رجیستری

            'Create and open the connection.
            Dim con As New SqlConnection
            ' The connection string comes from the ICSDBConnectionString value under the
            ' configuration key.
            con.ConnectionString = GetRegKey(regAdd, "ICSDBConnectionString")

            'Create a DataSet.
            Dim ds As New DataSet

            Dim cmd As New SqlCommand
            cmd.Connection = con
            ' A timeout of 0 lets long scripts run without a time limit.
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            con.Open()

            Try

                If Test.Contains("GO") Then
                    ' Normalizes a line such as "  go " to "GO". In Multiline mode, $ matches
                    ' before "\n" only, so the lookahead allows the "\r" of a CRLF ending.
                    readtext = Regex.Replace(readtext, "^[ \t]*go[ \t]*(?=\r?$)", "GO", RegexOptions.Multiline Or RegexOptions.IgnoreCase)

                    ' The separator GO lines are not included in the pieces, so each piece is one
                    ' batch; empty pieces are skipped below.
                    Dim bResult() As String = Regex.Split(readtext, "^GO(?=\r?$)", RegexOptions.Multiline)
                    For I As Integer = 0 To bResult.Count - 1

                        Try
                            blnReExecute = False
                            If bResult(I).Trim() = "" Then Continue For
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = bResult(I)
                            WriteSPLogs("Executing scipt  " & FN)
                            cmd.ExecuteNonQuery()
                            WriteSPLogs("Operation finish successfully  " & FN)
                        Catch ex As SqlClient.SqlException
                            Dim Msgstr As String

                            Msgstr = ex.Message
                            If Msgstr.Contains("There is already an object named ") Then
                                ' Batches containing table DDL, or either of the two named
                                ' procedures, are not rewritten. Here the table check ignores
                                ' case, while the single-mode check below does not.
                                If Not ((UCase(bResult(I).ToString()).Contains("ALTER TABLE") Or UCase(bResult(I).ToString()).Contains("CREATE TABLE") Or bResult(I).ToString().Contains("usp_GetCreatedFilesInCurrentMonth") Or bResult(I).ToString().Contains("usp_tblReport_SelectRow_For_"))) Then
                                    ' The three calls cover lowercase, capitalized and uppercase
                                    ' CREATE, while the object keyword after it matches in any
                                    ' case. For example, "Create Procedure dbo.x" becomes "ALTER
                                    ' Procedure dbo.x". A mixed spelling such as "cReate" is left
                                    ' as it is.
                                    bResult(I) = Regex.Replace(bResult(I).ToString(), "\bcreate(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                    bResult(I) = Regex.Replace(bResult(I).ToString(), "\bCreate(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                    bResult(I) = Regex.Replace(bResult(I).ToString(), "\bCREATE(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                    blnReExecute = True
                                End If
                            ElseIf Msgstr.Contains("Column names in each table must be unique") Or Msgstr.Contains("Column already has a DEFAULT bound") Then
                                'اینجا هیچ کاری انجام نشود
                            Else

                                'مشکل اساسی ندارد لازم به چک کردن مجدد ندارد
                                WriteSPLogs("Error for  " & FN & "item " & I & vbCrLf & ex.Message)
                                ' Only these errors mark the run as failed in batch mode. A failed
                                ' retry below is logged without setting flag.
                                flag = True
                            End If
                        End Try
                        ' The rewritten batch is tried once more on the same open connection.
                        If blnReExecute = True Then
                            Try
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = bResult(I)
                                WriteSPLogs("reExecuting scipt  " & FN & "item   ")
                                cmd.ExecuteNonQuery()
                                WriteSPLogs("Operation finish successfully  " & FN)
                            Catch ex As Exception
                                WriteSPLogs("Error for  " & FN & "item " & I & "  " & ex.Message)
                            End Try
                        End If

                    Next
                Else

                    ' With no GO anywhere, the whole text is sent as a single command.
                    Try
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = readtext
                        WriteSPLogs("Executing scipt  " & FN)
                        blnReExecute = False
                        cmd.ExecuteNonQuery()
                        WriteSPLogs("Operation finish successfully  " & FN)
                    Catch ex As Exception

                        Dim Msgstr As String

                        Msgstr = ex.Message
                        If Msgstr.Contains("There is already an object named ") Then
                            If Not (readtext.ToString().Contains("ALTER TABLE") Or readtext.ToString().Contains("CREATE TABLE") Or readtext.ToString().Contains("usp_GetCreatedFilesInCurrentMonth") Or readtext.ToString().Contains("usp_tblReport_SelectRow_For_")) Then
                                readtext = Regex.Replace(readtext.ToString(), "\bcreate(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                readtext = Regex.Replace(readtext.ToString(), "\bCreate(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                readtext = Regex.Replace(readtext.ToString(), "\bCREATE(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                blnReExecute = True
                            End If
                        ElseIf Msgstr.Contains("Column names in each table must be unique") Or Msgstr.Contains("Column already has a DEFAULT bound") Then
                            'اینجا هیچ کاری انجام نشود
                        Else

                            'مشکل اساسی ندارد لازم به چک کردن مجدد ندارد
                            WriteSPLogs("Error for  " & FN & "  " & ex.Message)
                            flag = True
                        End If
                    End Try
                    If blnReExecute = True Then
                        Try
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = readtext
                            WriteSPLogs("reExecuting scipt  " & FN)
                            cmd.ExecuteNonQuery()
                            WriteSPLogs("Operation finish successfully  " & FN)
                        Catch ex As Exception
                            WriteSPLogs("Error for  " & FN & "  " & ex.Message)
                            ' In single mode, a failed retry also sets flag.
                            flag = True
                        End Try
                    End If
                End If
            Catch ex As Exception

            Finally
                ' The connection is closed whatever happened during execution.
                con.Close()
            End Try


            WriteSPLogs("Operation finish" & exename)
            ' Stores "filename|", so Load_Version_List later reads the file name as the version
            ' and an empty folder. That non-empty value also satisfies the check in Button1_Click.
            SetRegKey("Software\Lordabex\AWS\Config\Versions", "script", exename & "|")
        Catch ex As Exception
            WriteSPLogs("Error for  " & exename & "  " & ex.Message)
            flag = True
        End Try
    End Function
    ''' <summary>
    ''' Appends a timestamped entry framed by separator lines to log\Logs_MMdd.txt. Because the name
    ''' has no year, the same day in different years shares one file. Any write error, such as a
    ''' missing log folder, is swallowed.
    ''' </summary>
    Public Sub WriteLogs(ByVal text As String)
        Try
            Control.CheckForIllegalCrossThreadCalls = False
            Using sw As New StreamWriter(My.Application.Info.DirectoryPath & "\log\Logs_" & Format(Date.Now, "MMdd") & ".txt", True)
                sw.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & "============================================================================")
                sw.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & text & vbCrLf)
                sw.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & "============================================================================")
            End Using
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same format as WriteLogs, but writes to log\SPLogs_MMdd.txt, the file StartToCheckUpdate
    ''' puts in the ErrorLink cell.
    ''' </summary>
    Public Sub WriteSPLogs(ByVal text As String)
        Try
            Control.CheckForIllegalCrossThreadCalls = False
            Using sw As New StreamWriter(My.Application.Info.DirectoryPath & "\log\SPLogs_" & Format(Date.Now, "MMdd") & ".txt", True)
                sw.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & "============================================================================")
                sw.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & text & vbCrLf)
                sw.WriteLine(Format(Now(), "yyyy/MM/dd HH:mm:ss") & "============================================================================")
            End Using
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs the whole update synchronously on the UI thread. Timer1 only ticks because DoEvents is
    ''' called throughout. The path dialog opens first when the desktop program's entry or the
    ''' script entry is empty; an absent value returned as Nothing also counts as equal to "".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            MsgBox("لطفا تا پایان بروزرسانی از سیستم استفاده نکنید")
            If GetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS Plus.exe") = "" Or GetRegKey("Software\Lordabex\AWS\Config\Versions", "script") = "" Then
                MsgBox("At first,select all softwares path")
                frmBrowse.ShowDialog()
            End If
            lblWait.Text = "Please Wait..."
            ' The timer is enabled only for the duration of StartToCheckUpdate and is turned off
            ' again on an exception.
            Timer1.Enabled = True
            StartToCheckUpdate()
            Timer1.Enabled = False

        Catch ex As Exception
            Timer1.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Sets the spinner interval to 50 ms and refills the grid from the statuses saved by the last
    ''' update run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Timer1.Enabled = False
            Timer1.Interval = 50
            Try
                DGRD.Rows.Clear()
            Catch ex As Exception

            End Try
            Dim A As Integer = Load_VersionUpdate_List("Software\Lordabex\AWS\Config\UpdateStatus", Soft_list_update)
            If A = 0 Then

                For I As Integer = 0 To Soft_list_update.Count - 1
                    Try


                        DGRD.Rows.Add()
                        DGRD.Rows(I).Cells("UpdateStatus").Value = Soft_list_update(I).SOFT_UpdateStatus
                        DGRD.Rows(I).Cells("InstalledVersion").Value = Soft_list_update(I).SOFT_InstalledVer
                        DGRD.Rows(I).Cells("LastVersion").Value = Soft_list_update(I).SOFT_LastdVer
                        DGRD.Rows(I).Cells("ProgramName").Value = Soft_list_update(I).SOFT_Name

                    Catch ex As Exception

                    End Try
                Next

            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each tick rotates the Refresh image a further 5° around its centre. 72 ticks make one full
    ''' turn, which is 3.6 s at 50 ms. Every 18th tick flips L1's Visible flag, four times per turn.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Graphic As Bitmap = My.Resources.Refresh
        If (LCounter Mod 18 = 0) Then
            L1.Visible = Not (L1.Visible)
        End If

        DrawAngle += 5
        If (DrawAngle > 360) Then
            DrawAngle = 5
        End If
        ' A new bitmap is drawn each tick, and PictureBox1 is pointed at it.
        Dim ResultBitmap As New Bitmap(Graphic.Width, Graphic.Height)
        Dim MyGraphics As Drawing.Graphics = Drawing.Graphics.FromImage(ResultBitmap)
        MyGraphics.TranslateTransform(Graphic.Width / 2, Graphic.Height / 2)
        MyGraphics.RotateTransform(DrawAngle)
        MyGraphics.TranslateTransform(Graphic.Width / -2, Graphic.Height / -2)
        MyGraphics.DrawImage(Graphic, New Point(0, 0))
        MyGraphics.Dispose()
        PictureBox1.Image = ResultBitmap
        LCounter = LCounter + 1
        If LCounter = 72 Then
            LCounter = 0
        End If

    End Sub


    ''' <summary>
    ''' Hands the value in column index 4 of the clicked row, such as the script log path, to
    ''' Process.Start. Clicks with no valid row or value throw, and the exception is swallowed.
    ''' </summary>
    Private Sub DGRD_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGRD.CellContentClick
        Try
            System.Diagnostics.Process.Start(DGRD.Rows(e.RowIndex).Cells(4).Value)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opens frmBrowse on demand, the same dialog Button1_Click shows when the required paths
        ' are missing.
        frmBrowse.ShowDialog()
    End Sub
End Class
