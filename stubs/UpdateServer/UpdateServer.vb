' Stand-in for the update web service (the ASMX service "WebService.asmx" that 009 Luncher and 001 MiveNex
' call): SOAP 1.1 operations Stations, Get_Version(Title) and Get_Link(Title), the files the links name,
' and the station list as the HTTP GET form of Stations (001 frmInsertProvince).
' It answers from a folder of packages:
'   <folder>\<Title>\<Version>\<file>   Get_Version = highest <Version>, Get_Link = "<Title>/<Version>/<file>"
'   <folder>\stations.txt               one station a line: WMOCode|IKAOCode|Name|ProvinceID|GPSHeight|GPSLng|GPSLat|Center
' Start: UpdateServer.exe <folder> [port]   (port 8085 if left out; listens on 127.0.0.1 only)

Public Class Server
    Implements IDisposable

    Public Const ServiceNamespace As String = "http://updates.example:8085/"
    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Private m_Folder As String
    Private m_Listener As HttpListener
    Private m_Thread As Threading.Thread

    Public Sub New(ByVal Folder As String, Optional ByVal Port As Integer = 8085)
        m_Folder = Path.GetFullPath(Folder)
        m_Listener = New HttpListener
        m_Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        m_Listener.Start()
        m_Thread = New Threading.Thread(AddressOf Listen)
        m_Thread.IsBackground = True
        m_Thread.Start()
    End Sub

    Private Sub Listen()
        Do While m_Listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = m_Listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
                Try
                    ctx.Response.StatusCode = 500
                    ctx.Response.Close()
                Catch
                End Try
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        ctx.Response.KeepAlive = False
        Dim localPath As String = Uri.UnescapeDataString(req.Url.AbsolutePath)
        Console.WriteLine(req.HttpMethod & " " & localPath)
        If req.HttpMethod = "POST" Then
            Dim body As XElement
            Using sr As New StreamReader(req.InputStream, Encoding.UTF8)
                body = XElement.Parse(sr.ReadToEnd()).Element(Soap + "Body").Elements().First()
            End Using
            Dim ns As XNamespace = body.Name.Namespace
            Dim title As String = CStr(body.Element(ns + "Title"))
            Dim result As Object
            ' The operation is chosen by the name of the first element in the SOAP body, and the
            ' SOAPAction header is never read; ASP.NET web services route by SOAPAction unless
            ' they are set to route by the body element.
            Select Case body.Name.LocalName
                Case "Stations"
                    result = StationElements(ns)
                Case "Get_Version"
                    result = LatestVersion(title)
                Case "Get_Link"
                    Dim ver As String = LatestVersion(title)
                    result = If(ver = "", "", Link(title, ver))
                Case Else
                    Send(ctx, 500, Envelope(New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), _
                        New XElement("faultstring", "Unknown operation " & body.Name.LocalName))))
                    Return
            End Select
            Dim op As String = body.Name.LocalName
            Send(ctx, 200, Envelope(New XElement(ns + (op & "Response"), New XElement(ns + (op & "Result"), result))))
        ElseIf localPath.EndsWith("/Stations", StringComparison.OrdinalIgnoreCase) Then
            Dim ns As XNamespace = ServiceNamespace
            Send(ctx, 200, New XDocument(New XElement(ns + "ArrayOfStations", StationElements(ns))).ToString())
        Else
            Dim file As String = Path.GetFullPath(Path.Combine(m_Folder, localPath.TrimStart("/"c)))
            If Not file.StartsWith(m_Folder) OrElse Not IO.File.Exists(file) Then
                ctx.Response.StatusCode = 404
                ctx.Response.Close()
                Return
            End If
            ctx.Response.ContentType = "application/octet-stream"
            ctx.Response.Close(IO.File.ReadAllBytes(file), False)
        End If
    End Sub

    ''' <summary>Highest version folder under the title's folder, "" for an unknown title.</summary>
    Public Function LatestVersion(ByVal Title As String) As String
        Dim dir As String = TitleFolder(Title)
        If dir Is Nothing Then Return ""
        Dim vers = Directory.GetDirectories(dir).Where(Function(d) Directory.GetFiles(d).Length > 0) _
                   .Select(Function(d) Path.GetFileName(d)).OrderBy(Function(v) v, StringComparer.Ordinal)
        Return If(vers.LastOrDefault(), "")
    End Function

    Private Function Link(ByVal Title As String, ByVal Version As String) As String
        Dim dir As String = TitleFolder(Title)
        Return Path.GetFileName(dir) & "/" & Version & "/" & Path.GetFileName(Directory.GetFiles(Path.Combine(dir, Version)).OrderBy(Function(f) f, StringComparer.Ordinal).First())
    End Function

    Private Function TitleFolder(ByVal Title As String) As String
        If String.IsNullOrEmpty(Title) Then Return Nothing
        Return Directory.GetDirectories(m_Folder).FirstOrDefault(Function(d) String.Equals(Path.GetFileName(d), Title, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function StationElements(ByVal ns As XNamespace) As List(Of XElement)
        Dim fields() As String = {"WMOCode", "IKAOCode", "Name", "ProvinceID", "GPSHeight", "GPSLng", "GPSLat", "Center"}
        Dim list As New List(Of XElement)
        Dim file As String = Path.Combine(m_Folder, "stations.txt")
        If Not IO.File.Exists(file) Then Return list
        For Each line As String In IO.File.ReadAllLines(file, Encoding.UTF8)
            If line.Trim() = "" Then Continue For
            Dim parts() As String = line.Split("|"c)
            Dim st As New XElement(ns + "Stations")
            For i As Integer = 0 To fields.Length - 1
                Dim v As String = If(i < parts.Length, parts(i).Trim(), "")
                If fields(i) = "Center" Then v = If(v = "1" OrElse v.ToLower() = "true", "true", "false")
                st.Add(New XElement(ns + fields(i), v))
            Next
            list.Add(st)
        Next
        Return list
    End Function

    Private Shared Function Envelope(ByVal content As XElement) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & New XElement(Soap + "Envelope", _
            New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName), New XElement(Soap + "Body", content)).ToString(SaveOptions.DisableFormatting)
    End Function

    Private Shared Sub Send(ByVal ctx As HttpListenerContext, ByVal status As Integer, ByVal xml As String)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.Close(Encoding.UTF8.GetBytes(xml), False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            m_Listener.Stop()
            m_Listener.Close()
        Catch
        End Try
    End Sub
End Class

Module Program
    Sub Main(ByVal args() As String)
        If args.Length < 1 Then
            Console.WriteLine("usage: UpdateServer.exe <packages folder> [port]")
            Return
        End If
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 8085)
        Using s As New Server(args(0), port)
            Console.WriteLine("listening on http://127.0.0.1:" & port & "/")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub
End Module
