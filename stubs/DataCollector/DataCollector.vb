' Stand-in for the central data collector (DCS) that 004 AWS Report Sender Service, 005 AWS Sender
' Service and 001's clsDCSProtocol talk to over TCP. A message is the text up to a line "END", as
' clsDCSProtocol writes it; each message gets one reply, also closed by "END":
'   Command: GET DateTime            -> DateTime=<its own time, yyyy/MM/dd HH:mm:ss>
'   Command: GET LASTSAMPLEDATETIME  -> LastSampleDateTime=/LastDailyDateTime= of the newest sample and
'                                       daily row it holds for the station (1900/01/01 00:00:00 if none)
'   Command: GET NEWPRODUCTS         -> NEWPRODUCTS=PRODUCTS/<file> for each file in <folder>\PRODUCTS
'                                       not yet fetched by the station, or NEWPRODUCTS=NOTHING
'   Command: SET VERSION=<list>      -> VERSIONS=<list>, kept in <folder>\<WMO>\Versions.txt
'   Command: SET File=<name>         -> reads <name> (a back-fill log the station put on the FTP server,
'                                       found under <folder>), keeps its samples and dailies:
'                                       Memory Logs=OK / File:<name>:<size> / LastDailyDateTime=...
'                                       or Memory Logs=ERROR when the file is missing or holds no rows
'   Command: PRODUCT=<path>:OK lines -> the station fetched <path>; INFO=OK
'   Channel Value...:                -> kept in <folder>\<WMO>\ChannelValues.txt; Channel Value=OK
'   AWS REPORTS:                     -> each report kept as <folder>\<WMO>\REPORTS\<type>\<ID>.txt;
'                                       AWS REPORTS=<ID> for a new one, AWS REPORTS DUP=<ID> for one
'                                       it holds already, AWS REPORTS ERROR=<ID> for an empty one or a
'                                       BUFR reference whose file is not under <folder>
' Every message is also appended to <folder>\received.txt. The FTP server (pyftpdlib) serves <folder>;
' the collector makes its LOGS (uploads) and PRODUCTS folders.
' Start: DataCollector.exe <port> <folder>   (listens on 127.0.0.1 only)

Public Class Collector
    Implements IDisposable

    Private m_Folder As String
    Private m_Listener As TcpListener
    Private m_Clients As New List(Of TcpClient)
    Private m_Lock As New Object
    Private Const NoTime As String = "1900/01/01 00:00:00"
    Private Shared ReadOnly RowTime As New Regex("^(\d{4}/\d{2}/\d{2})\s+(\d{2}:\d{2}:\d{2})")

    Public Sub New(ByVal Folder As String, ByVal Port As Integer)
        m_Folder = Path.GetFullPath(Folder)
        Directory.CreateDirectory(Path.Combine(m_Folder, "LOGS"))
        Directory.CreateDirectory(Path.Combine(m_Folder, "PRODUCTS"))
        m_Listener = New TcpListener(IPAddress.Loopback, Port)
        m_Listener.Start()
        Dim t As New Threading.Thread(AddressOf Listen)
        t.IsBackground = True
        t.Start()
    End Sub

    Public ReadOnly Property Port() As Integer
        Get
            Return CType(m_Listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>Closes every open station connection, as a collector that goes away does.</summary>
    Public Sub DropClients()
        SyncLock m_Clients
            For Each c As TcpClient In m_Clients
                c.Close()
            Next
            m_Clients.Clear()
        End SyncLock
    End Sub

    Private Sub Listen()
        Try
            Do
                Dim c As TcpClient = m_Listener.AcceptTcpClient()
                SyncLock m_Clients
                    m_Clients.Add(c)
                End SyncLock
                Dim t As New Threading.Thread(AddressOf Serve)
                t.IsBackground = True
                t.Start(c)
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Serve(ByVal State As Object)
        Dim c As TcpClient = State
        Dim pending As New StringBuilder
        Dim buf(4095) As Byte
        Dim n As Integer
        Try
            Dim s As NetworkStream = c.GetStream
            Do
                n = s.Read(buf, 0, buf.Length)
                If n <= 0 Then Exit Do
                pending.Append(Encoding.Default.GetString(buf, 0, n))
                Dim msg As String = Take_Message(pending)
                Do While msg IsNot Nothing
                    Dim reply As String
                    SyncLock m_Lock
                        File.AppendAllText(Path.Combine(m_Folder, "received.txt"), DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) & vbCrLf & msg)
                        reply = Answer(msg)
                    End SyncLock
                    Dim b() As Byte = Encoding.Default.GetBytes(reply)
                    s.Write(b, 0, b.Length)
                    msg = Take_Message(pending)
                Loop
            Loop
        Catch ex As Exception
        Finally
            c.Close()
            SyncLock m_Clients
                m_Clients.Remove(c)
            End SyncLock
        End Try
    End Sub

    ''' <summary>Removes and returns the first whole message (through its "END" line), or Nothing.</summary>
    Public Shared Function Take_Message(ByVal Pending As StringBuilder) As String
        Dim text As String = Pending.ToString
        Dim pos As Integer = 0
        Do
            Dim e As Integer = text.IndexOf(vbCrLf, pos)
            If e < 0 Then Return Nothing
            If text.Substring(pos, e - pos) = "END" Then
                Pending.Remove(0, e + 2)
                Return text.Substring(0, e + 2)
            End If
            pos = e + 2
        Loop
    End Function

    Private Function Answer(ByVal Msg As String) As String
        Dim lines() As String = Msg.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim wmo As String = Field(lines, "WMO Code:")
        Dim station As String = Path.Combine(m_Folder, If(wmo = "", "_", wmo))
        Directory.CreateDirectory(station)
        ' The memory log reply has its own first line; other commands are answered under "Command:".
        If lines(0).StartsWith("Command:") AndAlso lines.Length > 3 AndAlso lines(3).ToUpper.StartsWith("SET FILE=") Then Return Memory_Log(lines(3).Substring(9).Trim, station) & "END" & vbCrLf
        If lines(0).StartsWith("Command:") Then Return "Command:" & vbCrLf & Command(lines, station) & "END" & vbCrLf
        If lines(0).StartsWith("Channel Value") Then
            File.AppendAllText(Path.Combine(station, "ChannelValues.txt"), String.Join(vbCrLf, lines, 1, lines.Length - 3) & vbCrLf)
            Return "Channel Value=OK" & vbCrLf & "END" & vbCrLf
        End If
        If lines(0).StartsWith("AWS REPORTS") Then Return "AWS REPORTS:" & vbCrLf & Reports(lines, station) & "END" & vbCrLf
        Return "ERROR=UNKNOWN MESSAGE" & vbCrLf & "ERROR" & vbCrLf & "END" & vbCrLf
    End Function

    Private Shared Function Field(ByVal Lines() As String, ByVal Name As String) As String
        For Each l As String In Lines
            If l.StartsWith(Name) Then Return l.Substring(Name.Length).Trim
        Next
        Return ""
    End Function

    Private Function Command(ByVal Lines() As String, ByVal Station As String) As String
        Dim op As String = If(Lines.Length > 3, Lines(3), "")
        Select Case True
            Case op.ToUpper = "GET DATETIME"
                Return "DateTime=" & DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) & vbCrLf
            Case op.ToUpper = "GET LASTSAMPLEDATETIME"
                Return "LastSampleDateTime=" & Newest(Path.Combine(Station, "Samples.txt")) & vbCrLf & _
                       "LastDailyDateTime=" & Newest(Path.Combine(Station, "Dailies.txt")) & vbCrLf
            Case op.ToUpper = "GET NEWPRODUCTS"
                Return New_Products(Station)
            Case op.ToUpper.StartsWith("SET VERSION=")
                File.WriteAllText(Path.Combine(Station, "Versions.txt"), op.Substring(12))
                Return "VERSIONS=" & op.Substring(12) & vbCrLf
            Case op.ToUpper.StartsWith("PRODUCT=")
                For i As Integer = 3 To Lines.Length - 1
                    If Lines(i).ToUpper.StartsWith("PRODUCT=") AndAlso Lines(i).ToUpper.EndsWith(":OK") Then
                        File.AppendAllText(Path.Combine(Station, "Products.txt"), Lines(i).Substring(8, Lines(i).Length - 11) & vbCrLf)
                    End If
                Next
                Return "INFO=OK" & vbCrLf
        End Select
        Return "ERROR=UNKNOWN COMMAND " & op & vbCrLf
    End Function

    Private Shared Function Newest(ByVal FileName As String) As String
        Dim best As String = NoTime
        If File.Exists(FileName) Then
            For Each l As String In File.ReadAllLines(FileName)
                If l.Length >= 19 AndAlso String.CompareOrdinal(l.Substring(0, 19), best) > 0 Then best = l.Substring(0, 19)
            Next
        End If
        Return best
    End Function

    Private Function New_Products(ByVal Station As String) As String
        Dim fetched As New List(Of String)
        If File.Exists(Path.Combine(Station, "Products.txt")) Then fetched.AddRange(File.ReadAllLines(Path.Combine(Station, "Products.txt")))
        Dim res As String = ""
        Dim dir As String = Path.Combine(m_Folder, "PRODUCTS")
        If Directory.Exists(dir) Then
            For Each f As String In Directory.GetFiles(dir)
                Dim p As String = "PRODUCTS/" & Path.GetFileName(f)
                If Not fetched.Contains(p) Then res &= "NEWPRODUCTS=" & p & vbCrLf
            Next
        End If
        If res = "" Then res = "NEWPRODUCTS=NOTHING" & vbCrLf
        Return res
    End Function

    ''' <summary>
    ''' Reads a back-fill log: rows that start with a date and time before the "=" rule are samples,
    ''' those after it dailies. Each row is kept with its time first.
    ''' </summary>
    Private Function Memory_Log(ByVal Name As String, ByVal Station As String) As String
        Dim found() As String = If(Name = "" OrElse Name <> Path.GetFileName(Name), New String() {}, Directory.GetFiles(m_Folder, Name, SearchOption.AllDirectories))
        Dim samples As New List(Of String), dailies As New List(Of String)
        Dim size As Long = 0
        If found.Length > 0 Then
            size = New FileInfo(found(0)).Length
            Dim daily As Boolean = False
            For Each l As String In File.ReadAllLines(found(0))
                If l.StartsWith("=") Then daily = True
                Dim m As Match = RowTime.Match(l)
                If m.Success Then
                    Dim row As String = m.Groups(1).Value & " " & m.Groups(2).Value & l.Substring(m.Length)
                    If daily Then dailies.Add(row) Else samples.Add(row)
                End If
            Next
        End If
        If samples.Count + dailies.Count = 0 Then
            Return "Memory Logs=ERROR" & vbCrLf & "File:" & Name & ":" & size & vbCrLf
        End If
        File.AppendAllLines(Path.Combine(Station, "Samples.txt"), samples)
        File.AppendAllLines(Path.Combine(Station, "Dailies.txt"), dailies)
        Return "Memory Logs=OK" & vbCrLf & "File:" & Name & ":" & size & vbCrLf & _
               "LastDailyDateTime=" & Newest(Path.Combine(Station, "Dailies.txt")) & vbCrLf
    End Function

    ''' <summary>
    ''' Report entries are "FK_UserID:ReportID:Auto:content" lines, each followed by "ERROR  MSG:",
    ''' the error text and "END MSG".
    ''' </summary>
    Private Function Reports(ByVal Lines() As String, ByVal Station As String) As String
        Dim kind As String = Field(Lines, "ReportType:")
        Dim res As String = ""
        Dim i As Integer = 0
        Do While i < Lines.Length AndAlso Not Lines(i).StartsWith("ReportType:")
            i += 1
        Loop
        i += 1
        Do While i < Lines.Length AndAlso Lines(i) <> "END"
            Dim start As Integer = i
            Do While i < Lines.Length AndAlso Lines(i) <> "END MSG" AndAlso Lines(i) <> "END"
                i += 1
            Loop
            Dim body As String = String.Join(vbCrLf, Lines, start, i - start)
            Dim parts() As String = body.Split(New Char() {":"c}, 4)
            If i < Lines.Length AndAlso Lines(i) = "END MSG" Then i += 1
            If parts.Length < 4 Then Continue Do
            Dim id As String = parts(1).Trim
            Dim content As String = parts(3)
            Dim eMsg As Integer = content.IndexOf(vbCrLf & "ERROR  MSG:")
            If eMsg >= 0 Then content = content.Substring(0, eMsg)
            Dim keep As String = Path.Combine(Station, "REPORTS", kind, id & ".txt")
            If content.Trim = "" OrElse (content.StartsWith("ftp://") AndAlso Not Ftp_File_Held(content)) Then
                res &= "AWS REPORTS ERROR=" & id & vbCrLf
            ElseIf File.Exists(keep) Then
                res &= "AWS REPORTS DUP=" & id & vbCrLf
            Else
                Directory.CreateDirectory(Path.GetDirectoryName(keep))
                File.WriteAllText(keep, content)
                res &= "AWS REPORTS=" & id & vbCrLf
            End If
        Loop
        Return res
    End Function

    Private Function Ftp_File_Held(ByVal Url As String) As Boolean
        Dim name As String = Url.Substring(Url.LastIndexOf("/"c) + 1)
        Return name <> "" AndAlso Directory.GetFiles(m_Folder, name, SearchOption.AllDirectories).Length > 0
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Listener.Stop()
        DropClients()
    End Sub
End Class

Module Program
    Sub Main(ByVal args() As String)
        Dim c As New Collector(args(1), CInt(args(0)))
        Console.WriteLine("Data collector on 127.0.0.1:" & c.Port & ", folder " & args(1))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
