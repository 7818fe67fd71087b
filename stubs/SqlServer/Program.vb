' Stand-in for Microsoft SQL Server (the ICSDB database). It listens on 127.0.0.1 and speaks the part
' of TDS 7.4 that System.Data.SqlClient uses: PRELOGIN (no encryption), LOGIN7, SQL batches and RPC
' calls of stored procedures, answering with result sets, row counts and errors worded as SQL Server
' words them. Tables live in SQLite; procedure bodies run as T-SQL (see Engine.vb).
' Usage: SqlServer.exe <port> <db folder>   (the folder holds tables\*.sql and procs\*.sql)
Module Program

    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer.exe <port> <db folder>")
            Return 1
        End If
        Dim eng As New Engine()
        eng.LoadFolder(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SqlServer stand-in listening on 127.0.0.1:" & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New TdsSession(client, eng)
            Dim t As New Thread(AddressOf session.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Function

End Module

''' <summary>One client connection: reads TDS messages and answers them.</summary>
Public Class TdsSession
    Private Const PacketSize As Integer = 4096
    Private ReadOnly m_Client As TcpClient
    Private ReadOnly m_Engine As Engine
    Private m_Stream As NetworkStream
    Private m_Out As New MemoryStream
    Public Shared ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub New(ByVal client As TcpClient, ByVal eng As Engine)
        m_Client = client
        m_Engine = eng
    End Sub

    Public Sub Run()
        Try
            m_Stream = m_Client.GetStream()
            Do
                Dim type As Integer
                Dim payload() As Byte = ReadMessage(type)
                If payload Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : PreLogin()
                    ' The LOGIN7 payload is not read, so any user name and password is accepted;
                    ' SQL Server checks them and refuses a failed login with error 18456.
                    Case &H10 : Login()
                    Case &H1 : Batch(payload)
                    Case &H3 : Rpc(payload)
                    Case &H6 : WriteDone(&HFD, &H20, 0) : Flush()
                    Case Else : WriteDone(&HFD, 0, 0) : Flush()
                End Select
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine("session: " & ex.ToString())
        Finally
            m_Client.Close()
        End Try
    End Sub

    Private Function ReadExact(ByVal n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got As Integer = 0
        Do While got < n
            Dim r As Integer = m_Stream.Read(b, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        Loop
        Return b
    End Function

    ''' <summary>Reads packets up to the one marked end-of-message; returns the joined payload.</summary>
    Private Function ReadMessage(ByRef type As Integer) As Byte()
        Dim all As New MemoryStream
        Do
            Dim h() As Byte = ReadExact(8)
            If h Is Nothing Then Return Nothing
            type = h(0)
            Dim len As Integer = h(2) * 256 + h(3)
            Dim body() As Byte = ReadExact(len - 8)
            If body Is Nothing Then Return Nothing
            all.Write(body, 0, body.Length)
            If (h(1) And 1) = 1 Then Exit Do
        Loop
        Return all.ToArray()
    End Function

    Private Sub Flush()
        Dim data() As Byte = m_Out.ToArray()
        m_Out = New MemoryStream
        Dim pos As Integer = 0, id As Integer = 1
        Do
            Dim n As Integer = Math.Min(PacketSize - 8, data.Length - pos)
            Dim last As Boolean = (pos + n >= data.Length)
            ' Server packets carry SPID 0 in bytes 4 and 5 of the header here; SQL Server puts the
            ' session's SPID there.
            Dim h() As Byte = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, CByte(id And 255), 0}
            m_Stream.Write(h, 0, 8)
            m_Stream.Write(data, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        m_Stream.Flush()
    End Sub

    ' ---- token writers ----
    Private Sub B(ByVal v As Integer)
        m_Out.WriteByte(CByte(v And 255))
    End Sub
    Private Sub U16(ByVal v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Private Sub U32(ByVal v As Long)
        Dim x() As Byte = BitConverter.GetBytes(CUInt(v And &HFFFFFFFFL))
        m_Out.Write(x, 0, 4)
    End Sub
    Private Sub U64(ByVal v As Long)
        Dim x() As Byte = BitConverter.GetBytes(v)
        m_Out.Write(x, 0, 8)
    End Sub
    Private Sub Bytes(ByVal x() As Byte)
        m_Out.Write(x, 0, x.Length)
    End Sub
    Private Sub BVarChar(ByVal s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Private Sub USVarChar(ByVal s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Sub WriteDone(ByVal token As Integer, ByVal status As Integer, ByVal count As Long, Optional ByVal curCmd As Integer = &HC1)
        B(token) : U16(status) : U16(curCmd) : U64(count)
    End Sub

    Private Sub EnvChange(ByVal type As Integer, ByVal newValue As String, ByVal oldValue As String)
        B(&HE3) : U16(3 + 2 * (newValue.Length + oldValue.Length))
        B(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub

    Private Sub PreLogin()
        Dim opts()() As Byte = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim offset As Integer = opts.Length * 5 + 1
        For i As Integer = 0 To opts.Length - 1
            B(i) : B(offset >> 8) : B(offset) : B(0) : B(opts(i).Length)
            offset += opts(i).Length
        Next
        B(&HFF)
        For Each o As Byte() In opts : Bytes(o) : Next
        Flush()
    End Sub

    Private Sub Login()
        Dim prog As String = "Microsoft SQL Server"
        B(&HAD) : U16(1 + 4 + 1 + 2 * prog.Length + 4)
        B(1) : Bytes(New Byte() {&H74, 0, 0, 4}) : BVarChar(prog) : Bytes(New Byte() {15, 0, 7, &HD0})
        ' The database is always reported as ICSDB, whatever database the LOGIN7 request names;
        ' SQL Server switches to the named database or refuses the login when it cannot open it.
        EnvChange(1, "ICSDB", "master")
        B(&HE3) : U16(1 + 1 + 5 + 1) : B(7) : B(5) : Bytes(Collation) : B(0)
        ' The packet size the client asks for in LOGIN7 is ignored, and 4096 is reported as both
        ' the old and the new value; SQL Server takes the requested size and reports that.
        EnvChange(4, CStr(PacketSize), CStr(PacketSize))
        WriteDone(&HFD, 0, 0)
        Flush()
    End Sub

    Private Shared Function SkipHeaders(ByVal p() As Byte) As Integer
        If p.Length >= 4 Then
            Dim total As Integer = BitConverter.ToInt32(p, 0)
            If total >= 4 AndAlso total <= p.Length AndAlso total < 1000 Then Return total
        End If
        Return 0
    End Function

    Private Sub Batch(ByVal p() As Byte)
        Dim start As Integer = SkipHeaders(p)
        Dim sql As String = Encoding.Unicode.GetString(p, start, p.Length - start)
        Dim results As List(Of Object) = Nothing
        Try
            results = m_Engine.ExecuteBatch(sql)
            WriteResults(results, &HFD)
            WriteDone(&HFD, 0, 0)
        Catch ex As SqlErr
            WriteResults(ex.Output, &HFD)
            WriteError(ex)
            WriteDone(&HFD, 2, 0)
        End Try
        Flush()
    End Sub

    Private Sub Rpc(ByVal p() As Byte)
        Dim r As New BinaryReader(New MemoryStream(p))
        r.BaseStream.Position = SkipHeaders(p)
        Dim nameLen As Integer = r.ReadUInt16()
        Dim procName As String
        If nameLen = &HFFFF Then
            procName = "#" & r.ReadUInt16()
        Else
            procName = Encoding.Unicode.GetString(r.ReadBytes(nameLen * 2))
        End If
        r.ReadUInt16() ' option flags
        Dim args As New List(Of KeyValuePair(Of String, Object))
        Try
            Do While r.BaseStream.Position < p.Length
                Dim pn As String = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
                ' The status byte, which marks output parameters, is dropped and no RETURNVALUE
                ' tokens are sent, so output parameters come back to the client unchanged; SQL
                ' Server returns their final values.
                r.ReadByte() ' status
                args.Add(New KeyValuePair(Of String, Object)(pn, ReadValue(r)))
            Loop
            Dim results As List(Of Object)
            If procName = "#10" Then ' sp_executesql: statement, declarations, then the values
                results = m_Engine.ExecuteBatch(CStr(args(0).Value), args.Skip(2).ToList())
            Else
                results = m_Engine.ExecuteProc(procName, args)
            End If
            WriteResults(results, &HFF)
            ' The return status is a fixed 0 here, whatever the procedure body does; SQL Server
            ' sends the value the procedure returns.
            B(&H79) : U32(0)
            WriteDone(&HFE, 0, 0)
        Catch ex As SqlErr
            WriteResults(ex.Output, &HFF)
            WriteError(ex)
            B(&H79) : U32(-6)
            WriteDone(&HFE, 2, 0)
        End Try
        Flush()
    End Sub

    ''' <summary>Reads a TYPE_INFO and the value that follows it, as RPC parameters carry them.</summary>
    Private Shared Function ReadValue(ByVal r As BinaryReader) As Object
        Dim t As Integer = r.ReadByte()
        Select Case t
            Case &H1F : Return Nothing
            Case &H30 : Return CLng(r.ReadByte())
            Case &H34 : Return CLng(r.ReadInt16())
            Case &H38 : Return CLng(r.ReadInt32())
            Case &H7F : Return r.ReadInt64()
            Case &H32 : Return r.ReadByte() <> 0
            Case &H3E : Return r.ReadDouble()
            Case &H3B : Return CDbl(r.ReadSingle())
            Case &H3D : Return ReadDateTime(r, 8)
            Case &H3A : Return ReadDateTime(r, 4)
            Case &H3C : Return ReadMoney(r, 8)
            Case &H7A : Return ReadMoney(r, 4)
            Case &H26, &H68, &H6D, &H6F, &H6E, &H24 ' INTN BITN FLTN DATETIMN MONEYN GUID
                r.ReadByte()
                Dim n As Integer = r.ReadByte()
                If n = 0 Then Return Nothing
                Select Case t
                    Case &H26
                        Select Case n
                            Case 1 : Return CLng(r.ReadByte())
                            Case 2 : Return CLng(r.ReadInt16())
                            Case 4 : Return CLng(r.ReadInt32())
                            Case Else : Return r.ReadInt64()
                        End Select
                    Case &H68 : Return r.ReadByte() <> 0
                    Case &H6D : Return If(n = 4, CDbl(r.ReadSingle()), r.ReadDouble())
                    Case &H6F : Return ReadDateTime(r, n)
                    Case &H6E : Return ReadMoney(r, n)
                    Case Else : Return New Guid(r.ReadBytes(16)).ToString()
                End Select
            Case &H6A, &H6C ' DECIMALN NUMERICN
                r.ReadByte() : r.ReadByte()
                Dim scale As Byte = r.ReadByte()
                Dim n As Integer = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim positive As Boolean = r.ReadByte() = 1
                Dim mag(15) As Byte
                Array.Copy(r.ReadBytes(n - 1), mag, n - 1)
                ' Decimal and numeric values become Double here, so any digits beyond its
                ' precision are lost; SQL Server keeps them exact.
                Return CDbl(New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), Not positive, scale))
            Case &H28 ' DATEN
                Dim n As Integer = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim d() As Byte = r.ReadBytes(3)
                Return New DateTime(1, 1, 1).AddDays(d(0) + d(1) * 256 + d(2) * 65536)
            Case &H29, &H2A, &H2B ' TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale As Integer = r.ReadByte()
                Dim n As Integer = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim tl As Integer = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim tb(7) As Byte
                Array.Copy(r.ReadBytes(tl), tb, tl)
                Dim ticks As Long = BitConverter.ToInt64(tb, 0) * CLng(10 ^ (7 - scale))
                If t = &H29 Then Return New DateTime(ticks).ToString("HH:mm:ss.fff")
                Dim d() As Byte = r.ReadBytes(3)
                Dim v As DateTime = New DateTime(1, 1, 1).AddDays(d(0) + d(1) * 256 + d(2) * 65536).AddTicks(ticks)
                If t = &H2B Then v = v.AddMinutes(r.ReadInt16()).ToLocalTime()
                Return v
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR NCHAR VARCHAR CHAR VARBINARY BINARY
                Dim maxLen As Integer = r.ReadUInt16()
                If t <> &HA5 AndAlso t <> &HAD Then r.ReadBytes(5)
                Dim data() As Byte
                If maxLen = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim n As Integer = r.ReadUInt16()
                    data = If(n = &HFFFF, Nothing, r.ReadBytes(n))
                End If
                If data Is Nothing Then Return Nothing
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(data)
                If t = &HA7 OrElse t = &HAF Then Return Encoding.GetEncoding(1252).GetString(data)
                Return data
            Case &H23, &H63, &H22 ' TEXT NTEXT IMAGE
                r.ReadInt32()
                If t <> &H22 Then r.ReadBytes(5)
                Dim n As Integer = r.ReadInt32()
                If n = -1 Then Return Nothing
                Dim data() As Byte = r.ReadBytes(n)
                If t = &H63 Then Return Encoding.Unicode.GetString(data)
                If t = &H23 Then Return Encoding.GetEncoding(1252).GetString(data)
                Return data
            Case Else
                ' Other parameter types, such as xml, sql_variant or table-valued parameters, end
                ' with error 206 here, while SQL Server accepts them.
                Throw New SqlErr(206, 16, "Operand type clash: TDS type 0x" & Hex(t) & " is not supported.")
        End Select
    End Function

    Private Shared Function ReadPlp(ByVal r As BinaryReader) As Byte()
        Dim total As ULong = r.ReadUInt64()
        If total = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n As Integer = r.ReadInt32()
            If n = 0 Then Exit Do
            ms.Write(r.ReadBytes(n), 0, n)
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function ReadDateTime(ByVal r As BinaryReader, ByVal n As Integer) As DateTime
        If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
        Dim days As Integer = r.ReadInt32()
        Dim ticks As Long = r.ReadUInt32()
        Return New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks * 10 / 3))
    End Function

    Private Shared Function ReadMoney(ByVal r As BinaryReader, ByVal n As Integer) As Double
        If n = 4 Then Return r.ReadInt32() / 10000.0
        Dim hi As Long = r.ReadInt32()
        Dim lo As Long = r.ReadUInt32()
        Return ((hi << 32) Or lo) / 10000.0
    End Function

    ' ---- results ----
    Private Sub WriteResults(ByVal results As List(Of Object), ByVal doneToken As Integer)
        If results Is Nothing Then Return
        For Each o As Object In results
            If TypeOf o Is ResultSet Then
                WriteResultSet(DirectCast(o, ResultSet))
                WriteDone(doneToken, &H11, DirectCast(o, ResultSet).Rows.Count)
            Else
                WriteDone(doneToken, &H11, CLng(o), &HC3)
            End If
        Next
    End Sub

    Private Sub WriteResultSet(ByVal rs As ResultSet)
        B(&H81) : U16(rs.Names.Length)
        For i As Integer = 0 To rs.Names.Length - 1
            U32(0) : U16(&H9)
            Select Case rs.Kinds(i)
                Case "int1" : B(&H26) : B(1)
                Case "int2" : B(&H26) : B(2)
                Case "int4" : B(&H26) : B(4)
                Case "int8" : B(&H26) : B(8)
                Case "bit" : B(&H68) : B(1)
                Case "float" : B(&H6D) : B(8)
                Case "datetime" : B(&H6F) : B(8)
                Case "varbinary" : B(&HA5) : U16(&HFFFF)
                Case Else : B(&HE7) : U16(&HFFFF) : Bytes(Collation)
            End Select
            BVarChar(rs.Names(i))
        Next
        For Each row As Object() In rs.Rows
            B(&HD1)
            For i As Integer = 0 To row.Length - 1
                Dim v As Object = row(i)
                Dim k As String = rs.Kinds(i)
                If v Is Nothing Then
                    If k = "nvarchar" OrElse k = "varbinary" Then U64(-1) Else B(0)
                    Continue For
                End If
                Select Case k
                    Case "int1" : B(1) : B(CInt(v))
                    Case "int2" : B(2) : Bytes(BitConverter.GetBytes(CShort(v)))
                    Case "int4" : B(4) : Bytes(BitConverter.GetBytes(CInt(v)))
                    Case "int8" : B(8) : U64(CLng(v))
                    Case "bit" : B(1) : B(If(CBool(v), 1, 0))
                    Case "float" : B(8) : Bytes(BitConverter.GetBytes(CDbl(v)))
                    Case "datetime"
                        Dim d As DateTime = CDate(v)
                        Dim days As Integer = (d.Date - New DateTime(1900, 1, 1)).Days
                        Dim t300 As Long = CLng(Math.Round(d.TimeOfDay.Ticks / 10000.0 * 0.3))
                        If t300 >= 25920000 Then t300 = 25919999
                        B(8) : Bytes(BitConverter.GetBytes(days)) : U32(t300)
                    Case Else
                        Dim data() As Byte = If(k = "varbinary", DirectCast(v, Byte()), Encoding.Unicode.GetBytes(CStr(v)))
                        U64(data.Length)
                        If data.Length > 0 Then U32(data.Length) : Bytes(data)
                        U32(0)
                End Select
            Next
        Next
    End Sub

    Private Sub WriteError(ByVal e As SqlErr)
        Dim server As String = "ICSDB"
        B(&HAA) : U16(4 + 1 + 1 + 2 + 2 * e.Message.Length + 1 + 2 * server.Length + 1 + 4)
        U32(e.Number) : B(1) : B(e.Severity)
        ' The state and line number are always 1 and the procedure name is empty; SQL Server
        ' reports the real state, line and procedure.
        USVarChar(e.Message) : BVarChar(server) : B(0) : U32(1)
    End Sub

End Class
