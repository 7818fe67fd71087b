''' <summary>
''' The program's own start (My.Application: frmLanguage, then frmStart, then the main window the
''' registry names), run as the README runs it, against the database stand-in.
''' </summary>
Public Class StartTests

    Private Shared Function MiveNexExe() As String
        Return Path.Combine(RepoRoot(), "001_MiveNex", "src", "bin", "Debug", "net48", "MiveNex.exe")
    End Function

    ''' <summary>
    ''' Starts MiveNex.exe and waits until done() holds or the program ends; returns what it wrote.
    ''' The program is stopped afterwards.
    ''' </summary>
    Private Shared Function RunUntil(ByVal done As Func(Of Boolean), ByVal seconds As Integer, ByRef reached As Boolean, ByRef exited As Boolean) As String
        Dim psi As New ProcessStartInfo("mono", """" & MiveNexExe() & """")
        psi.UseShellExecute = False
        psi.RedirectStandardError = True
        psi.RedirectStandardOutput = True
        psi.WorkingDirectory = Path.GetDirectoryName(MiveNexExe())
        Dim output As New Text.StringBuilder
        Using p As Process = Process.Start(psi)
            AddHandler p.ErrorDataReceived, Sub(o, e) If e.Data IsNot Nothing Then SyncLock output : output.AppendLine(e.Data) : End SyncLock
            AddHandler p.OutputDataReceived, Sub(o, e) If e.Data IsNot Nothing Then SyncLock output : output.AppendLine(e.Data) : End SyncLock
            p.BeginErrorReadLine()
            p.BeginOutputReadLine()
            Dim deadline As DateTime = Now.AddSeconds(seconds)
            Do Until Now > deadline
                If done() Then reached = True : Exit Do
                If p.HasExited Then Exit Do
                Threading.Thread.Sleep(250)
            Loop
            ' A second look: the window must still be up, not closed by an error after Load.
            Threading.Thread.Sleep(2000)
            exited = p.HasExited
            If Not p.HasExited Then p.Kill()
            p.WaitForExit(5000)
        End Using
        SyncLock output
            Return output.ToString
        End SyncLock
    End Function

    Private Shared Function LogText(ByVal folder As String) As String
        Dim sb As New Text.StringBuilder
        For Each f As String In Directory.GetFiles(folder, "*.txt", SearchOption.AllDirectories)
            Try
                Using r As New StreamReader(New FileStream(f, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    sb.Append(r.ReadToEnd)
                End Using
            Catch ex As IOException
            End Try
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Registry and station for one start. The main window's Load ends by starting the programs
    ''' listed in EXEName: here a script that leaves a file, so the file shows Load ran through.
    ''' </summary>
    Private Shared Function SetUp(ByVal db As SqlStandIn, ByVal sonati As Boolean) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mivenex-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Dim script As String = Path.Combine(dir, "loaded.sh")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch '" & Path.Combine(dir, "loaded") & "'" & vbLf)
        Process.Start("chmod", "+x '" & script & "'").WaitForExit()
        SetConfig("ICSDBConnectionString", db.ConnectionString)
        SetConfig("WMOCode", "40754")
        SetConfig("language", "فارسی")
        SetConfig("LoggingPath", dir & "/")
        SetConfig("EXEName", script)
        SetConfig("chbxAlways", "True")
        SetConfig("rbKhokar", If(sonati, "False", "True"))
        SetConfig("rbSonati", If(sonati, "True", "False"))
        db.Execute("INSERT INTO tblStationType (StationTypeName) VALUES ('Synoptic')")
        db.Execute("INSERT INTO tblTypesOfCommunication (TypeOfCommunicationName) VALUES ('LAN')")
        db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID, FK_TypeOfCommunicationID) " &
                   "VALUES (40754, 'OIII', 'Test', '51.31', '35.68', 1190.8, 1, 1)")
        Return dir
    End Function

    <Fact>
    Public Sub AutomaticStationStartsIntoFrmMain()
        Using db = SqlStandIn.Start()
            Dim dir As String = SetUp(db, False)
            Dim reached, exited As Boolean
            Dim output As String = RunUntil(Function() File.Exists(Path.Combine(dir, "loaded")), 120, reached, exited)
            Assert.True(reached, "The main window did not finish loading. " & output & LogText(dir))
            Assert.False(exited, "The program ended. " & output)
            ' frmMain's Load logs its steps; frmMainSonati's has no step13.
            Assert.Contains("step13", LogText(dir))
            Assert.DoesNotContain("Exception", output)
            Directory.Delete(dir, True)
        End Using
    End Sub

    <Fact>
    Public Sub TraditionalStationStartsIntoFrmMainSonati()
        Using db = SqlStandIn.Start()
            Dim dir As String = SetUp(db, True)
            Dim reached, exited As Boolean
            Dim output As String = RunUntil(Function() File.Exists(Path.Combine(dir, "loaded")), 120, reached, exited)
            Assert.True(reached, "The main window did not finish loading. " & output & LogText(dir))
            Assert.False(exited, "The program ended. " & output)
            Assert.DoesNotContain("step13", LogText(dir))
            Assert.DoesNotContain("Exception", output)
            Directory.Delete(dir, True)
        End Using
    End Sub

    ''' <summary>
    ''' Exit as a user does it: the main window closed from outside, as the window manager's close
    ''' button does. FormClosing clears the logged-in user and ends the process.
    ''' </summary>
    <Fact>
    Public Sub ClosingTheMainWindowClearsTheUserAndEndsTheProgram()
        Using db = SqlStandIn.Start()
            Dim dir As String = SetUp(db, False)
            SetConfig("Username", "tester")
            Dim reached, exited As Boolean
            Dim earlier As List(Of IntPtr) = FindWindows("SYSAVEL-AWS")
            Dim output As String = RunUntil(Function() File.Exists(Path.Combine(dir, "loaded")) AndAlso CloseWindow("SYSAVEL-AWS", earlier), 120, reached, exited)
            Assert.True(reached, "The main window was not found loaded. " & output & LogText(dir))
            Assert.True(exited, "The program did not end. " & output)
            ' the program wrote it in its own process: read from the key's file
            Dim saved As XElement = XElement.Load(ConfigFile())
            Assert.Equal("", saved.Elements("value").Single(Function(v) v.@name = "Username").Value)
            Assert.DoesNotContain("Exception", output)
            Directory.Delete(dir, True)
        End Using
    End Sub
End Class
