''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer, built beforehand) under Mono on a free loopback
''' port with the repository's db folder loaded, for one test; Dispose stops it.
''' </summary>
Public Class SqlStandIn
    Implements IDisposable

    Private m_Process As Process
    Private m_ConnectionString As String

    Public ReadOnly Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
    End Property

    Public Shared Function Start() As SqlStandIn
        Dim root As String = TestRegistry.RepoRoot()
        ' The executable must already be built under stubs/SqlServer/bin/Debug/net48 below the
        ' repository root.
        Dim exe As String = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe")
        If Not File.Exists(exe) Then Throw New FileNotFoundException("The SQL Server stand-in is not built.", exe)
        ' Binding to port 0 gets a free loopback port from the OS; the listener is stopped at once
        ' so the child process can bind that port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & port & " """ & Path.Combine(root, "db") & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        Dim s As New SqlStandIn
        s.m_Process = Process.Start(psi)
        Dim errors As New Text.StringBuilder
        ' stderr lines arrive on another thread, so they are appended under a lock; they form the
        ' error message if start-up fails.
        AddHandler s.m_Process.ErrorDataReceived, Sub(o, e) If e.Data IsNot Nothing Then SyncLock errors : errors.AppendLine(e.Data) : End SyncLock
        ' stdout is drained and discarded so the child never blocks writing to it.
        AddHandler s.m_Process.OutputDataReceived, Sub(o, e) Return
        s.m_Process.BeginErrorReadLine()
        s.m_Process.BeginOutputReadLine()
        ' Pooling=false keeps no pooled connections to this process, which Dispose kills.
        s.m_ConnectionString = "Data Source=127.0.0.1," & port & ";Initial Catalog=ICSDB;User ID=sa;Password=sa;Pooling=false;Connect Timeout=10"
        Dim deadline As DateTime = Now.AddSeconds(60)
        ' Polls every 100 ms until a TCP connect succeeds; if the process exits or 60 seconds
        ' pass, it disposes the process and throws with the collected stderr.
        Do
            Try
                Using c As New TcpClient()
                    c.Connect(IPAddress.Loopback, port)
                End Using
                Exit Do
            Catch ex As SocketException
                If s.m_Process.HasExited OrElse Now > deadline Then
                    s.Dispose()
                    Throw New InvalidOperationException("The SQL Server stand-in did not start: " & errors.ToString())
                End If
                Threading.Thread.Sleep(100)
            End Try
        Loop
        ' stderr from a successful start is still shown on the test's console.
        If errors.Length > 0 Then Console.Error.WriteLine(errors.ToString())
        Return s
    End Function

    ''' <summary>Runs T-SQL text (CommandType.Text) and returns its first result set, if any.</summary>
    Public Function Execute(ByVal sql As String) As DataTable
        ' A new connection per call; Fill opens and closes it, and a statement with no result set
        ' yields an empty table.
        Using c As New SqlConnection(m_ConnectionString)
            Using cmd As New SqlCommand(sql, c)
                Dim t As New DataTable
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(t)
                Return t
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A second call returns here at once.
        If m_Process Is Nothing Then Return
        Try
            If Not m_Process.HasExited Then m_Process.Kill()
            m_Process.WaitForExit(5000)
        Catch ex As InvalidOperationException
        End Try
        m_Process.Dispose()
        m_Process = Nothing
    End Sub
End Class
