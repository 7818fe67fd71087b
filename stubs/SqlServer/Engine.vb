' Part of the SQL Server stand-in: runs T-SQL batches and stored procedures over SQLite. Procedure
' bodies are kept as parsed T-SQL and run statement by statement: IF/ELSE, WHILE, BEGIN/END,
' DECLARE/SET/SELECT @v =, RETURN, EXEC and TRY/CATCH here; each DML statement is rewritten to
' SQLite (brackets, dbo., N'', TOP, GETDATE, DATEADD/DATEDIFF/DATEPART, ISNULL, CONVERT/CAST, ...)
' with the variables bound as SQLite parameters.

''' <summary>An error as SQL Server reports it (number, severity, text).</summary>
Public Class SqlErr
    Inherits Exception
    Public Number As Integer
    Public Severity As Integer
    Public Output As List(Of Object)

    Public Sub New(ByVal number As Integer, ByVal severity As Integer, ByVal message As String)
        MyBase.New(message)
        Me.Number = number
        Me.Severity = severity
    End Sub
End Class

Public Class ResultSet
    Public Names() As String
    Public Kinds() As String
    Public Rows As New List(Of Object())
End Class

Public Class Tok
    ''' <summary>w word, v @variable, s string, n number, x binary, q quoted name, p punctuation</summary>
    Public K As Char
    Public T As String

    Public Sub New(ByVal k As Char, ByVal t As String)
        Me.K = k
        Me.T = t
    End Sub

    Public Function Kw(ByVal word As String) As Boolean
        Return K = "w"c AndAlso String.Equals(T, word, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function P(ByVal s As String) As Boolean
        Return K = "p"c AndAlso T = s
    End Function

    Public ReadOnly Property U As String
        Get
            Return If(K = "w"c, T.ToUpperInvariant(), "")
        End Get
    End Property
End Class

Public Class Node
    Public Kind As String
    Public Toks As List(Of Tok)
    Public Body As New List(Of Node)
    Public ElseNode As Node
End Class

Public Class ProcParam
    Public Name As String
    Public Type As String
    Public DefaultToks As List(Of Tok)
End Class

Public Class Proc
    Public Name As String
    Public Params As New List(Of ProcParam)
    Public Body As List(Of Node)
End Class

Public Class Ctx
    Public Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Public Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Out As List(Of Object)
    Public Returned As Boolean
    Public BreakLoop As Boolean
    Public RowCount As Long
    Public Depth As Integer
End Class

Public Class TableInfo
    Public Name As String
    Public Cols As New List(Of String())
    Public Cons As New List(Of String)

    Public Function Sql() As String
        Dim parts As New List(Of String)
        For Each c As String() In Cols
            parts.Add(Engine.Q(c(0)) & " " & c(1))
        Next
        parts.AddRange(Cons)
        Return "CREATE TABLE " & Engine.Q(Name) & " (" & String.Join(", ", parts) & ")"
    End Function
End Class

Public Class Engine
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private ReadOnly Db As SqliteConnection
    Private ReadOnly Procs As New Dictionary(Of String, Proc)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Tables As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>"table|col,col" -> {kind, name} of a key, for the wording of duplicate-key errors.</summary>
    Private ReadOnly Keys As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ''' <summary>The DEFAULT expression of the column definition read last.</summary>
    Private LastDefault As String

    Public Sub New()
        Db = New SqliteConnection("Data Source=:memory:")
        Db.Open()
        Functions.Register(Db)
    End Sub

    ' ================= loading =================

    Public Sub LoadFolder(ByVal folder As String)
        For Each part As String In {"tables", "procs"}
            Dim dir As String = Path.Combine(folder, part)
            If Not Directory.Exists(dir) Then Continue For
            Dim files As String() = Directory.GetFiles(dir, "*.sql")
            Array.Sort(files, StringComparer.Ordinal)
            For Each f As String In files
                For Each batch As String In SplitGo(File.ReadAllText(f))
                    Try
                        ExecuteBatch(batch)
                    Catch ex As SqlErr
                        Console.Error.WriteLine(Path.GetFileName(f) & ": " & ex.Message)
                    End Try
                Next
            Next
        Next
    End Sub

    Public Shared Function SplitGo(ByVal text As String) As String()
        Return RegularExpressions.Regex.Split(text, "^\s*GO\s*$", RegularExpressions.RegexOptions.Multiline Or RegularExpressions.RegexOptions.IgnoreCase)
    End Function

    ' ================= entry points =================

    ''' <summary>Runs a batch; args are the values sp_executesql passes for its @variables.</summary>
    Public Function ExecuteBatch(ByVal sql As String, Optional ByVal args As List(Of KeyValuePair(Of String, Object)) = Nothing) As List(Of Object)
        Dim ctx As New Ctx With {.Out = New List(Of Object)}
        If args IsNot Nothing Then
            For Each a As KeyValuePair(Of String, Object) In args
                ctx.Types(a.Key.TrimStart("@"c)) = ""
                ctx.Vars(a.Key.TrimStart("@"c)) = a.Value
            Next
        End If
        SyncLock Db
            Try
                Run(New Parser(Tokenize(sql)).ParseAll(), ctx)
            Catch ex As SqlErr
                ex.Output = ctx.Out
                Throw
            Catch ex As Exception
                Throw New SqlErr(50000, 16, ex.Message) With {.Output = ctx.Out}
            End Try
        End SyncLock
        Return ctx.Out
    End Function

    Public Function ExecuteProc(ByVal name As String, ByVal args As List(Of KeyValuePair(Of String, Object))) As List(Of Object)
        Dim out As New List(Of Object)
        SyncLock Db
            Try
                Dim toks As List(Of Tok) = Tokenize(name)
                InvokeProc(ObjName(toks, 0), args, out, 0)
            Catch ex As SqlErr
                ex.Output = out
                Throw
            Catch ex As Exception
                Throw New SqlErr(50000, 16, ex.Message) With {.Output = out}
            End Try
        End SyncLock
        Return out
    End Function

    Private Sub InvokeProc(ByVal name As String, ByVal args As List(Of KeyValuePair(Of String, Object)), ByVal out As List(Of Object), ByVal depth As Integer)
        Dim p As Proc = Nothing
        If Not Procs.TryGetValue(name, p) Then Throw New SqlErr(2812, 16, "Could not find stored procedure '" & name & "'.")
        If depth > 32 Then Throw New SqlErr(217, 16, "Maximum stored procedure nesting level exceeded (limit 32).")
        Dim ctx As New Ctx With {.Out = out, .Depth = depth}
        Dim given As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 0 To args.Count - 1
            Dim n As String = If(args(i).Key, "")
            If n = "" Then
                If i >= p.Params.Count Then Throw New SqlErr(8144, 16, "Procedure or function " & p.Name & " has too many arguments specified.")
                n = p.Params(i).Name
            Else
                n = n.TrimStart("@"c)
                If Not p.Params.Exists(Function(x) String.Equals(x.Name, n, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New SqlErr(8145, 16, "@" & n & " is not a parameter for procedure " & p.Name & ".")
                End If
            End If
            given(n) = args(i).Value
        Next
        For Each pp As ProcParam In p.Params
            Dim v As Object = Nothing
            If given.ContainsKey(pp.Name) Then
                v = given(pp.Name)
            ElseIf pp.DefaultToks IsNot Nothing Then
                v = EvalScalar(pp.DefaultToks, ctx)
            Else
                Throw New SqlErr(201, 16, "Procedure or function '" & p.Name & "' expects parameter '@" & pp.Name & "', which was not supplied.")
            End If
            ctx.Types(pp.Name) = pp.Type
            ctx.Vars(pp.Name) = Functions.ConvertTo(v, pp.Type, Nothing)
        Next
        Run(p.Body, ctx)
    End Sub

    ' ================= statements =================

    Private Sub Run(ByVal nodes As List(Of Node), ByVal ctx As Ctx)
        For Each n As Node In nodes
            If ctx.Returned OrElse ctx.BreakLoop Then Exit For
            Exec(n, ctx)
        Next
    End Sub

    Private Sub Exec(ByVal n As Node, ByVal ctx As Ctx)
        Select Case n.Kind
            Case "noop"
            Case "block" : Run(n.Body, ctx)
            Case "if"
                If Truth(n.Toks, ctx) Then
                    Exec(n.Body(0), ctx)
                ElseIf n.ElseNode IsNot Nothing Then
                    Exec(n.ElseNode, ctx)
                End If
            Case "while"
                Do While Not ctx.Returned AndAlso Truth(n.Toks, ctx)
                    Exec(n.Body(0), ctx)
                    If ctx.BreakLoop Then ctx.BreakLoop = False : Exit Do
                Loop
            Case "break" : ctx.BreakLoop = True
            Case "return" : ctx.Returned = True
            Case "declare" : DeclareVars(n.Toks, ctx)
            Case "set" : SetVar(n.Toks, ctx)
            Case "assign" : SelectAssign(n.Toks, ctx)
            Case "sql" : RunSql(n.Toks, ctx)
            Case "exec" : RunExec(n.Toks, ctx)
            Case "raise"
                Dim args As List(Of List(Of Tok)) = SplitCommas(Inner(n.Toks), 0, Inner(n.Toks).Count)
                ' Any severity raises an error that ends the batch or enters CATCH here. In SQL
                ' Server, severity 10 or lower is only an informational message. The state
                ' argument and any further arguments are not used, so %d or %s placeholders stay
                ' in the text unfilled. The number is always 50000.
                Dim sev As Integer = If(args.Count > 1, CInt(EvalScalar(args(1), ctx)), 16)
                Throw New SqlErr(50000, sev, CStr(EvalScalar(args(0), ctx)))
            Case "try"
                Try
                    Run(n.Body, ctx)
                Catch ex As SqlErr
                    Exec(n.ElseNode, ctx)
                End Try
            Case "proc" : DefineProc(n.Toks)
            Case "ddl" : RunDdl(n.Toks, ctx)
        End Select
    End Sub

    ''' <summary>The tokens inside the outer parentheses of RAISERROR(...).</summary>
    Private Shared Function Inner(ByVal toks As List(Of Tok)) As List(Of Tok)
        If toks.Count >= 2 AndAlso toks(0).P("(") Then Return toks.GetRange(1, toks.Count - 2)
        Return toks
    End Function

    Private Function Truth(ByVal cond As List(Of Tok), ByVal ctx As Ctx) As Boolean
        Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim v As Object = QueryScalar("SELECT CASE WHEN " & Translate(cond, 0, cond.Count, used) & " THEN 1 ELSE 0 END", used, ctx)
        Return v IsNot Nothing AndAlso CLng(v) = 1
    End Function

    Private Function EvalScalar(ByVal expr As List(Of Tok), ByVal ctx As Ctx) As Object
        If expr.Count = 0 Then Return Nothing
        Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Return QueryScalar("SELECT " & Translate(expr, 0, expr.Count, used), used, ctx)
    End Function

    Private Function QueryScalar(ByVal sql As String, ByVal used As HashSet(Of String), ByVal ctx As Ctx) As Object
        Dim rs As ResultSet = Query(sql, used, ctx)
        If rs.Rows.Count = 0 Then Return Nothing
        Return rs.Rows(0)(0)
    End Function

    Private Function MakeCommand(ByVal sql As String, ByVal used As HashSet(Of String), ByVal ctx As Ctx) As SqliteCommand
        Dim cmd As SqliteCommand = Db.CreateCommand()
        cmd.CommandText = sql
        For Each name As String In used
            If name = "__rowcount" Then
                cmd.Parameters.AddWithValue("@__rowcount", ctx.RowCount)
            ElseIf ctx.Vars.ContainsKey(name) Then
                cmd.Parameters.AddWithValue("@" & name.ToLowerInvariant(), Functions.ToDb(ctx.Vars(name)))
            Else
                Throw New SqlErr(137, 15, "Must declare the scalar variable ""@" & name & """.")
            End If
        Next
        Return cmd
    End Function

    ''' <summary>Runs a query and keeps its raw rows (SQLite values, Nothing for NULL).</summary>
    Private Function Query(ByVal sql As String, ByVal used As HashSet(Of String), ByVal ctx As Ctx) As ResultSet
        Dim rs As New ResultSet
        Try
            Using cmd As SqliteCommand = MakeCommand(sql, used, ctx)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    Dim n As Integer = r.FieldCount
                    ReDim rs.Names(n - 1)
                    ReDim rs.Kinds(n - 1)
                    For i As Integer = 0 To n - 1
                        rs.Names(i) = r.GetName(i)
                        Try
                            rs.Kinds(i) = r.GetDataTypeName(i)
                        Catch ex As Exception
                            rs.Kinds(i) = ""
                        End Try
                    Next
                    Do While r.Read()
                        Dim row(n - 1) As Object
                        For i As Integer = 0 To n - 1
                            row(i) = If(r.IsDBNull(i), Nothing, r.GetValue(i))
                        Next
                        rs.Rows.Add(row)
                    Loop
                End Using
            End Using
        Catch ex As SqliteException
            Console.Error.WriteLine(ex.Message & " in: " & sql)
            Throw MapError(ex)
        End Try
        Return rs
    End Function

    Private Function NonQuery(ByVal sql As String, ByVal used As HashSet(Of String), ByVal ctx As Ctx) As Integer
        Try
            Using cmd As SqliteCommand = MakeCommand(sql, used, ctx)
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Console.Error.WriteLine(ex.Message & " in: " & sql)
            Throw MapError(ex)
        End Try
    End Function

    Private Sub RunSql(ByVal toks As List(Of Tok), ByVal ctx As Ctx)
        Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim sql As String = Translate(toks, 0, toks.Count, used)
        If toks(0).Kw("SELECT") OrElse (toks(0).Kw("WITH") AndAlso Not toks.Exists(Function(x) x.Kw("INSERT") OrElse x.Kw("UPDATE") OrElse x.Kw("DELETE"))) Then
            Dim rs As ResultSet = Query(sql, used, ctx)
            Functions.TypeResult(rs)
            ctx.Out.Add(rs)
            ctx.RowCount = rs.Rows.Count
        Else
            Dim n As Integer = NonQuery(sql, used, ctx)
            ctx.Out.Add(CLng(n))
            ctx.RowCount = n
        End If
    End Sub

    Private Sub DeclareVars(ByVal toks As List(Of Tok), ByVal ctx As Ctx)
        For Each item As List(Of Tok) In SplitCommas(toks, 0, toks.Count)
            If item.Count = 0 OrElse item(0).K <> "v"c Then Throw Syntax(item)
            Dim name As String = item(0).T.Substring(1)
            Dim i As Integer = 1
            If i < item.Count AndAlso item(i).Kw("AS") Then i += 1
            Dim type As String = ReadType(item, i)
            If type.StartsWith("table", StringComparison.OrdinalIgnoreCase) Then Throw New SqlErr(50000, 16, "Table variables are not supported.")
            ctx.Types(name) = type
            ctx.Vars(name) = Nothing
            If i < item.Count AndAlso item(i).P("=") Then
                ctx.Vars(name) = Functions.ConvertTo(EvalScalar(item.GetRange(i + 1, item.Count - i - 1), ctx), type, Nothing)
            End If
        Next
    End Sub

    Private Sub Assign(ByVal name As String, ByVal value As Object, ByVal ctx As Ctx)
        If Not ctx.Types.ContainsKey(name) Then Throw New SqlErr(137, 15, "Must declare the scalar variable ""@" & name & """.")
        ctx.Vars(name) = Functions.ConvertTo(value, ctx.Types(name), Nothing)
    End Sub

    Private Sub SetVar(ByVal toks As List(Of Tok), ByVal ctx As Ctx)
        Dim name As String = toks(0).T.Substring(1)
        If toks.Count < 2 Then Throw Syntax(toks)
        Dim op As String = toks(1).T
        Dim expr As List(Of Tok) = toks.GetRange(2, toks.Count - 2)
        If op.Length = 2 AndAlso op.EndsWith("=") Then ' +=, -=, ...
            expr.InsertRange(0, {toks(0), New Tok("p"c, op.Substring(0, 1)), New Tok("p"c, "(")})
            expr.Add(New Tok("p"c, ")"))
        ElseIf op <> "=" Then
            Throw Syntax(toks)
        End If
        Assign(name, EvalScalar(expr, ctx), ctx)
    End Sub

    ''' <summary>SELECT @a = expr, @b = expr FROM ...: the last row's values go to the variables.</summary>
    Private Sub SelectAssign(ByVal toks As List(Of Tok), ByVal ctx As Ctx)
        Dim j As Integer = Parser.AssignStart(toks)
        Dim fromAt As Integer = toks.Count, depth As Integer = 0
        For k As Integer = j To toks.Count - 1
            If toks(k).P("(") Then depth += 1
            If toks(k).P(")") Then depth -= 1
            If depth = 0 AndAlso (toks(k).Kw("FROM") OrElse toks(k).Kw("WHERE") OrElse toks(k).Kw("ORDER") OrElse toks(k).Kw("GROUP")) Then fromAt = k : Exit For
        Next
        Dim names As New List(Of String)
        Dim q As New List(Of Tok)(toks.GetRange(0, j))
        Dim reads As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each item As List(Of Tok) In SplitCommas(toks, j, fromAt)
            If item.Count < 3 OrElse item(0).K <> "v"c OrElse Not item(1).P("=") Then Throw Syntax(item)
            names.Add(item(0).T.Substring(1))
            Translate(item, 2, item.Count, reads)
            If q.Count > j Then q.Add(New Tok("p"c, ","))
            q.AddRange(item.GetRange(2, item.Count - 2))
        Next
        q.AddRange(toks.GetRange(fromAt, toks.Count - fromAt))
        Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        If names.Exists(AddressOf reads.Contains) Then
            ' SELECT @s = CONCAT(@s, x) FROM ...: each row sees the values the rows before it gave
            Dim sql As String = Translate(q, 0, q.Count, used)
            Dim k As Integer = 0
            Do
                Dim one As ResultSet = Query("SELECT * FROM (" & sql & ") LIMIT 1 OFFSET " & k, used, ctx)
                If one.Rows.Count = 0 Then Exit Do
                For i As Integer = 0 To names.Count - 1
                    Assign(names(i), one.Rows(0)(i), ctx)
                Next
                k += 1
            Loop
            ctx.RowCount = k
            Return
        End If
        Dim rs As ResultSet = Query(Translate(q, 0, q.Count, used), used, ctx)
        For Each row As Object() In rs.Rows
            For i As Integer = 0 To names.Count - 1
                Assign(names(i), row(i), ctx)
            Next
        Next
        ctx.RowCount = rs.Rows.Count
    End Sub

    Private Sub RunExec(ByVal toks As List(Of Tok), ByVal ctx As Ctx)
        If toks.Count > 0 AndAlso toks(0).P("(") Then
            ' EXEC (@sql): strings and variables joined by +, run as a batch of its own
            Dim text As New StringBuilder
            For Each t As Tok In toks.GetRange(1, Match(toks, 0) - 1)
                If Not t.P("+") Then text.Append(Convert.ToString(EvalScalar(New List(Of Tok) From {t}, ctx), Inv))
            Next
            Dim batch As New Ctx With {.Out = ctx.Out, .Depth = ctx.Depth + 1}
            Run(New Parser(Tokenize(text.ToString())).ParseAll(), batch)
            ctx.RowCount = batch.RowCount
            Return
        End If
        Dim i As Integer = 0
        ' In EXEC @r = proc, the @r and = are skipped and @r is never assigned, so it keeps its
        ' old value. SQL Server stores the procedure's return status there.
        If toks.Count > 1 AndAlso toks(0).K = "v"c AndAlso toks(1).P("=") Then i = 2
        Dim nameEnd As Integer = i
        Dim name As String = ObjName(toks, i, nameEnd)
        Dim args As New List(Of KeyValuePair(Of String, Object))
        For Each item As List(Of Tok) In SplitCommas(toks, nameEnd, toks.Count)
            If item.Count = 0 Then Continue For
            ' OUTPUT is dropped and the argument is passed by value only. Changes the procedure
            ' makes never reach the caller's variable, whereas SQL Server copies them back.
            If item(item.Count - 1).Kw("OUTPUT") OrElse item(item.Count - 1).Kw("OUT") Then item.RemoveAt(item.Count - 1)
            Dim pn As String = Nothing
            If item.Count > 2 AndAlso item(0).K = "v"c AndAlso item(1).P("=") Then
                pn = item(0).T
                item = item.GetRange(2, item.Count - 2)
            End If
            If item.Count = 1 AndAlso item(0).Kw("DEFAULT") Then Continue For
            args.Add(New KeyValuePair(Of String, Object)(pn, EvalScalar(item, ctx)))
        Next
        If String.Equals(name, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            ' the statement, its parameter declarations, then their values (by name or in order)
            Dim decl As RegularExpressions.MatchCollection = RegularExpressions.Regex.Matches(If(args.Count > 1, CStr(args(1).Value), ""), "@\w+")
            Dim inner As New Ctx With {.Out = ctx.Out, .Depth = ctx.Depth + 1}
            For k As Integer = 2 To args.Count - 1
                Dim pn As String = If(args(k).Key, decl(k - 2).Value).TrimStart("@"c)
                ' The types in the declaration string are never read, and each value is stored
                ' exactly as evaluated. SQL Server converts it to the declared type. OUTPUT in the
                ' declarations has no effect either.
                inner.Types(pn) = ""
                inner.Vars(pn) = args(k).Value
            Next
            Run(New Parser(Tokenize(CStr(args(0).Value))).ParseAll(), inner)
            ctx.RowCount = inner.RowCount
            Return
        End If
        InvokeProc(name, args, ctx.Out, ctx.Depth + 1)
    End Sub

    ' ================= DDL =================

    Private Sub DefineProc(ByVal toks As List(Of Tok))
        Dim isAlter As Boolean = toks(0).Kw("ALTER")
        Dim i As Integer
        Dim name As String = ObjName(toks, 2, i)
        If isAlter AndAlso Not Procs.ContainsKey(name) Then Throw New SqlErr(208, 16, "Invalid object name '" & name & "'.")
        If Not isAlter AndAlso (Procs.ContainsKey(name) OrElse Tables.ContainsKey(name)) Then Throw Exists(name)
        Dim p As New Proc With {.Name = name}
        Dim paren As Boolean = i < toks.Count AndAlso toks(i).P("(")
        If paren Then i += 1
        Do While i < toks.Count AndAlso toks(i).K = "v"c
            Dim pp As New ProcParam With {.Name = toks(i).T.Substring(1)}
            i += 1
            If toks(i).Kw("AS") Then i += 1
            pp.Type = ReadType(toks, i)
            If toks(i).P("=") Then
                i += 1
                pp.DefaultToks = New List(Of Tok)
                Do While Not (toks(i).P(",") OrElse toks(i).P(")") OrElse toks(i).Kw("AS") OrElse toks(i).Kw("OUTPUT") OrElse toks(i).Kw("OUT") OrElse toks(i).Kw("READONLY"))
                    pp.DefaultToks.Add(toks(i))
                    i += 1
                Loop
            End If
            Do While toks(i).Kw("OUTPUT") OrElse toks(i).Kw("OUT") OrElse toks(i).Kw("READONLY")
                i += 1
            Loop
            If toks(i).P(",") Then i += 1
            p.Params.Add(pp)
        Loop
        If paren AndAlso toks(i).P(")") Then i += 1
        Do While i < toks.Count AndAlso Not toks(i).Kw("AS")
            i += 1
        Loop
        If i >= toks.Count Then Throw New SqlErr(156, 15, "Incorrect syntax near the keyword 'PROCEDURE'.")
        p.Body = New Parser(toks.GetRange(i + 1, toks.Count - i - 1)).ParseAll()
        Procs(name) = p
    End Sub

    Private Shared Function Exists(ByVal name As String) As SqlErr
        Return New SqlErr(2714, 16, "There is already an object named '" & name & "' in the database.")
    End Function

    Private Sub RunDdl(ByVal toks As List(Of Tok), ByVal ctx As Ctx)
        Dim i As Integer = 1
        Dim unique As Boolean = False
        Do While toks(i).Kw("UNIQUE") OrElse toks(i).Kw("CLUSTERED") OrElse toks(i).Kw("NONCLUSTERED")
            If toks(i).Kw("UNIQUE") Then unique = True
            i += 1
        Loop
        Dim verb As String = toks(0).U, what As String = toks(i).U
        i += 1
        Dim used As New HashSet(Of String)
        If verb = "DROP" Then
            If toks(i).Kw("IF") AndAlso toks(i + 1).Kw("EXISTS") Then i += 2
            Dim name As String = ObjName(toks, i, i)
            If what = "PROC" OrElse what = "PROCEDURE" Then
                If Not Procs.Remove(name) Then Throw New SqlErr(3701, 11, "Cannot drop the procedure '" & name & "', because it does not exist or you do not have permission.")
            Else
                If what = "INDEX" AndAlso i < toks.Count AndAlso toks(i).Kw("ON") Then ObjName(toks, i + 1, i)
                NonQuery("DROP " & what & " " & Q(name), used, ctx)
                If what = "TABLE" Then Tables.Remove(name)
            End If
        ElseIf verb = "CREATE" AndAlso what = "TABLE" Then
            CreateTable(toks, i, ctx)
        ElseIf verb = "CREATE" AndAlso what = "VIEW" Then
            Dim name As String = ObjName(toks, i, i)
            If Procs.ContainsKey(name) OrElse Tables.ContainsKey(name) Then Throw Exists(name)
            NonQuery("CREATE VIEW " & Q(name) & " AS " & Translate(toks, i + 1, toks.Count, used), used, ctx)
        ElseIf verb = "CREATE" AndAlso what = "INDEX" Then
            Dim name As String = ObjName(toks, i, i)
            Dim table As String = ObjName(toks, i + 1, i)
            Dim cols As List(Of String) = ColumnList(toks, i)
            NonQuery("CREATE " & If(unique, "UNIQUE ", "") & "INDEX " & Q(table & "_" & name) & " ON " & Q(table) & " (" & String.Join(", ", cols.Select(AddressOf Q)) & ")", used, ctx)
            If unique Then Keys(table & "|" & String.Join(",", cols)) = {"INDEX", name}
        ElseIf verb = "ALTER" AndAlso what = "TABLE" Then
            AlterTable(toks, i, ctx)
        Else
            Throw New SqlErr(50000, 16, verb & " " & what & " is not supported.")
        End If
    End Sub

    ''' <summary>Reads "(a [ASC], b)" at toks(i) into column names; i ends after the ")".</summary>
    Private Shared Function ColumnList(ByVal toks As List(Of Tok), ByRef i As Integer) As List(Of String)
        Dim cols As New List(Of String)
        i += 1
        Do While Not toks(i).P(")")
            If (toks(i).K = "w"c OrElse toks(i).K = "q"c) AndAlso Not toks(i).Kw("ASC") AndAlso Not toks(i).Kw("DESC") Then cols.Add(toks(i).T)
            i += 1
        Loop
        i += 1
        Return cols
    End Function

    Private Sub CreateTable(ByVal toks As List(Of Tok), ByVal i As Integer, ByVal ctx As Ctx)
        Dim name As String = ObjName(toks, i, i)
        If Tables.ContainsKey(name) OrElse Procs.ContainsKey(name) Then Throw Exists(name)
        Dim close As Integer = Match(toks, i)
        Dim ti As New TableInfo With {.Name = name}
        Dim pk As List(Of String) = Nothing, pkName As String = "PK_" & name, identity As String = Nothing
        Dim uniques As New List(Of String())
        For Each item As List(Of Tok) In SplitCommas(toks, i + 1, close)
            If item.Count = 0 Then Continue For
            Dim conName As String = Nothing, k As Integer = 0
            If item(0).Kw("CONSTRAINT") Then conName = item(1).T : k = 2
            If item(k).Kw("PRIMARY") OrElse item(k).Kw("UNIQUE") Then
                Dim isPk As Boolean = item(k).Kw("PRIMARY")
                Do While Not item(k).P("(")
                    k += 1
                Loop
                Dim cols As List(Of String) = ColumnList(item, k)
                If isPk Then
                    pk = cols
                    If conName IsNot Nothing Then pkName = conName
                Else
                    uniques.Add({String.Join(",", cols), If(conName, "UQ_" & name)})
                End If
            ElseIf item(k).Kw("FOREIGN") OrElse item(k).Kw("CHECK") Then
                ' not enforced
            Else
                Dim col As String = item(0).T
                Dim isIdentity As Boolean = False, isPk As Boolean = False, isUnique As Boolean = False
                Dim def As String = ColumnDef(item, 1, isIdentity, isPk, isUnique, conName)
                If isIdentity Then identity = col
                If isPk Then
                    pk = New List(Of String) From {col}
                    If conName IsNot Nothing Then pkName = conName
                End If
                If isUnique Then Keys(name & "|" & col) = {"UNIQUE KEY", If(conName, "UQ_" & name)}
                ti.Cols.Add({col, def})
            End If
        Next
        If identity IsNot Nothing Then
            ' This column accepts an explicit value in an INSERT without complaint. SQL Server
            ' rejects such a value unless SET IDENTITY_INSERT is ON, and the parser here discards
            ' that SET.
            ti.Cols.Find(Function(c) c(0) = identity)(1) = "INTEGER PRIMARY KEY AUTOINCREMENT"
            If pk IsNot Nothing AndAlso Not (pk.Count = 1 AndAlso String.Equals(pk(0), identity, StringComparison.OrdinalIgnoreCase)) Then
                ti.Cons.Add("UNIQUE (" & String.Join(", ", pk.Select(AddressOf Q)) & ")")
            End If
        ElseIf pk IsNot Nothing Then
            ti.Cons.Add("PRIMARY KEY (" & String.Join(", ", pk.Select(AddressOf Q)) & ")")
        End If
        If pk IsNot Nothing Then Keys(name & "|" & String.Join(",", pk)) = {"PRIMARY KEY", pkName}
        For Each u As String() In uniques
            ti.Cons.Add("UNIQUE (" & String.Join(", ", u(0).Split(","c).Select(AddressOf Q)) & ")")
            Keys(name & "|" & u(0)) = {"UNIQUE KEY", u(1)}
        Next
        NonQuery(ti.Sql(), New HashSet(Of String), ctx)
        Tables(name) = ti
        DateTriggers(ti, ctx)
    End Sub

    ''' <summary>Keeps each datetime a table stores in one text form, however the statement wrote it.</summary>
    Private Sub DateTriggers(ByVal ti As TableInfo, ByVal ctx As Ctx, Optional ByVal except As String = Nothing)
        Dim used As New HashSet(Of String)
        Dim cols As List(Of String()) = ti.Cols.FindAll(Function(c) c(1).Contains(" COLLATE DATETIME") AndAlso Not String.Equals(c(0), except, StringComparison.OrdinalIgnoreCase))
        For Each ev As String In {"INSERT", "UPDATE"}
            NonQuery("DROP TRIGGER IF EXISTS " & Q(ti.Name & "_dt_" & ev), used, ctx)
            If cols.Count = 0 Then Continue For
            NonQuery("CREATE TRIGGER " & Q(ti.Name & "_dt_" & ev) & " AFTER " & ev & If(ev = "UPDATE", " OF " & String.Join(", ", cols.Select(Function(c) Q(c(0)))), "") & " ON " & Q(ti.Name) &
                     " BEGIN UPDATE " & Q(ti.Name) & " SET " & String.Join(", ", cols.Select(Function(c) Q(c(0)) & " = convert_('" & c(1).Split(" "c)(0) & "', " & Q(c(0)) & ")")) & " WHERE rowid = NEW.rowid; END", used, ctx)
        Next
    End Sub

    ''' <summary>Turns a T-SQL column definition (after the name) into SQLite's.</summary>
    Private Function ColumnDef(ByVal item As List(Of Tok), ByVal k As Integer, ByRef isIdentity As Boolean, ByRef isPk As Boolean, ByRef isUnique As Boolean, ByRef conName As String) As String
        Dim type As String = ReadType(item, k).Replace("(max)", "")
        Dim sb As New StringBuilder(type)
        Do While k < item.Count
            Dim t As Tok = item(k)
            k += 1
            Select Case t.U
                Case "IDENTITY"
                    isIdentity = True
                    ' The seed and increment in IDENTITY(seed, increment) are skipped, so
                    ' numbering always starts at 1 and steps by 1. SQL Server honours both
                    ' numbers.
                    If k < item.Count AndAlso item(k).P("(") Then k = Match(item, k) + 1
                Case "NOT" : sb.Append(" NOT NULL") : k += 1
                Case "NULL", "CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL", "SPARSE", "ASC", "DESC"
                Case "PRIMARY" : isPk = True : k += 1
                Case "UNIQUE" : isUnique = True : sb.Append(" UNIQUE")
                Case "CONSTRAINT" : conName = item(k).T : k += 1
                Case "COLLATE" : k += 1
                Case "DEFAULT"
                    Dim e As Integer = k + 1
                    If item(k).P("(") Then
                        e = Match(item, k) + 1
                    ElseIf item(k).P("-") OrElse (e < item.Count AndAlso item(e).P("(")) Then
                        e = If(item(k).P("-"), k + 2, Match(item, e) + 1)
                    End If
                    LastDefault = Translate(item, k, e, New HashSet(Of String))
                    sb.Append(" DEFAULT (" & LastDefault & ")")
                    k = e
                Case "CHECK"
                    k = Match(item, k) + 1
                Case "REFERENCES", "FOREIGN"
                    Exit Do
                Case Else
                    Throw Syntax(item)
            End Select
        Loop
        If RegularExpressions.Regex.IsMatch(type, "char|text", RegularExpressions.RegexOptions.IgnoreCase) Then sb.Append(" COLLATE NOCASE")
        If RegularExpressions.Regex.IsMatch(type, "^(date|datetime|smalldatetime|datetime2)$") Then sb.Append(" COLLATE DATETIME")
        Return sb.ToString()
    End Function

    Private Sub AlterTable(ByVal toks As List(Of Tok), ByVal i As Integer, ByVal ctx As Ctx)
        Dim name As String = ObjName(toks, i, i)
        Dim ti As TableInfo = Nothing
        If Not Tables.TryGetValue(name, ti) Then Throw New SqlErr(4902, 16, "Cannot find the object """ & name & """ because it does not exist or you do not have permissions.")
        If toks(i).Kw("WITH") Then i += 2
        Dim used As New HashSet(Of String)
        If toks(i).Kw("ALTER") OrElse toks(i).Kw("CHECK") OrElse toks(i).Kw("NOCHECK") Then Return ' SQLite keeps any type in a column
        If toks(i).Kw("DROP") Then
            i += 1
            ' DROP CONSTRAINT does nothing here. A unique index made by ADD CONSTRAINT stays and
            ' keeps rejecting duplicates, and an added DEFAULT stays in the column definition. SQL
            ' Server removes the constraint.
            If toks(i).Kw("CONSTRAINT") Then Return
            If toks(i).Kw("COLUMN") Then i += 1
            Dim col As String = toks(i).T
            DateTriggers(ti, ctx, col)
            NonQuery("ALTER TABLE " & Q(name) & " DROP COLUMN " & Q(col), used, ctx)
            ti.Cols.RemoveAll(Function(c) String.Equals(c(0), col, StringComparison.OrdinalIgnoreCase))
            Return
        End If
        If Not toks(i).Kw("ADD") Then Throw Syntax(toks)
        For Each item As List(Of Tok) In SplitCommas(toks, i + 1, toks.Count)
            Dim k As Integer = 0, conName As String = Nothing
            If item(0).Kw("CONSTRAINT") Then conName = item(1).T : k = 2
            If item(k).Kw("DEFAULT") Then
                Dim forAt As Integer = item.FindLastIndex(Function(t) t.Kw("FOR"))
                Dim col As String = item(forAt + 1).T
                Dim c As String() = ti.Cols.Find(Function(x) String.Equals(x(0), col, StringComparison.OrdinalIgnoreCase))
                If c Is Nothing Then Throw New SqlErr(1752, 16, "Column '" & col & "' in table '" & name & "' is invalid for creating a default constraint.")
                If c(1).Contains(" DEFAULT ") Then Throw New SqlErr(1781, 16, "Column already has a DEFAULT bound to it.")
                c(1) = c(1) & " DEFAULT (" & Translate(item, k + 1, forAt, used) & ")"
                RewriteSchema(ti)
            ElseIf item(k).Kw("PRIMARY") OrElse item(k).Kw("UNIQUE") Then
                Dim isPk As Boolean = item(k).Kw("PRIMARY")
                Do While Not item(k).P("(")
                    k += 1
                Loop
                Dim cols As List(Of String) = ColumnList(item, k)
                If conName Is Nothing Then conName = If(isPk, "PK_", "UQ_") & name
                ' A PRIMARY KEY added here is only a unique index, so its columns still accept
                ' NULL, and SQLite lets any number of rows hold NULL in a unique index. In SQL
                ' Server a primary key rejects NULL and a UNIQUE constraint allows a single NULL.
                NonQuery("CREATE UNIQUE INDEX " & Q(name & "_" & conName) & " ON " & Q(name) & " (" & String.Join(", ", cols.Select(AddressOf Q)) & ")", used, ctx)
                Keys(name & "|" & String.Join(",", cols)) = {If(isPk, "PRIMARY KEY", "UNIQUE KEY"), conName}
            ElseIf item(k).Kw("FOREIGN") OrElse item(k).Kw("CHECK") Then
                ' not enforced
            Else
                Dim col As String = item(0).T
                If ti.Cols.Exists(Function(x) String.Equals(x(0), col, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New SqlErr(2705, 16, "Column names in each table must be unique. Column name '" & col & "' in table '" & name & "' is specified more than once.")
                End If
                Dim isIdentity As Boolean = False, isPk As Boolean = False, isUnique As Boolean = False
                Dim def As String = ColumnDef(item, 1, isIdentity, isPk, isUnique, conName)
                Dim addDef As String = def
                ' A NOT NULL column without a DEFAULT is added as nullable, whatever rows the
                ' table already holds. SQL Server refuses such a column unless the table is empty.
                If addDef.Contains(" NOT NULL") AndAlso Not addDef.Contains(" DEFAULT ") Then addDef = addDef.Replace(" NOT NULL", "")
                Try
                    NonQuery("ALTER TABLE " & Q(name) & " ADD COLUMN " & Q(col) & " " & addDef, used, ctx)
                    ti.Cols.Add({col, def})
                Catch ex As SqlErr When ex.Message.Contains("non-constant default")
                    ' SQLite adds no column with a default such as GETDATE(): add it bare, fill the
                    ' rows there are, then give it its definition.
                    NonQuery("ALTER TABLE " & Q(name) & " ADD COLUMN " & Q(col), used, ctx)
                    NonQuery("UPDATE " & Q(name) & " SET " & Q(col) & " = (" & LastDefault & ")", used, ctx)
                    ti.Cols.Add({col, def})
                    RewriteSchema(ti)
                End Try
            End If
        Next
        DateTriggers(ti, ctx)
    End Sub

    ''' <summary>Puts a changed table definition in place of the old one (data stay as they are).</summary>
    Private Sub RewriteSchema(ByVal ti As TableInfo)
        Try
            Using cmd As SqliteCommand = Db.CreateCommand()
                cmd.CommandText = "PRAGMA writable_schema=ON; UPDATE sqlite_master SET sql=@s WHERE type='table' AND name=@n COLLATE NOCASE; PRAGMA writable_schema=RESET; PRAGMA writable_schema=OFF;"
                cmd.Parameters.AddWithValue("@s", ti.Sql())
                cmd.Parameters.AddWithValue("@n", ti.Name)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Throw MapError(ex)
        End Try
    End Sub

    ' ================= helpers =================

    Public Shared Function Q(ByVal name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    Private Shared Function Syntax(ByVal toks As List(Of Tok)) As SqlErr
        Dim near As String = If(toks.Count > 0, toks(0).T, "")
        Return New SqlErr(102, 15, "Incorrect syntax near '" & near & "'.")
    End Function

    ''' <summary>Reads db.schema.name at toks(i); returns the last part, end = index after it.</summary>
    Public Shared Function ObjName(ByVal toks As List(Of Tok), ByVal i As Integer, Optional ByRef [end] As Integer = 0) As String
        Dim name As String = toks(i).T
        i += 1
        Do While i + 1 < toks.Count AndAlso toks(i).P(".")
            name = toks(i + 1).T
            i += 2
        Loop
        [end] = i
        Return name
    End Function

    ''' <summary>Reads a type such as nvarchar(50) or decimal(18, 2) at toks(i).</summary>
    Private Shared Function ReadType(ByVal toks As List(Of Tok), ByRef i As Integer) As String
        If i >= toks.Count Then Return ""
        Dim t As String = toks(i).T.ToLowerInvariant()
        i += 1
        If i < toks.Count AndAlso toks(i).P("(") Then
            Dim e As Integer = Match(toks, i)
            Dim args As New List(Of String)
            For k As Integer = i + 1 To e - 1
                If Not toks(k).P(",") Then args.Add(toks(k).T)
            Next
            t &= "(" & String.Join(",", args).ToLowerInvariant() & ")"
            i = e + 1
        End If
        Return t
    End Function

    ''' <summary>Index of the ")" that closes the "(" at toks(i).</summary>
    Public Shared Function Match(ByVal toks As List(Of Tok), ByVal i As Integer) As Integer
        Dim depth As Integer = 0
        For k As Integer = i To toks.Count - 1
            If toks(k).P("(") Then depth += 1
            If toks(k).P(")") Then
                depth -= 1
                If depth = 0 Then Return k
            End If
        Next
        Throw New SqlErr(102, 15, "Incorrect syntax near '('.")
    End Function

    Public Shared Function SplitCommas(ByVal toks As List(Of Tok), ByVal from As Integer, ByVal [to] As Integer) As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth As Integer = 0
        For k As Integer = from To [to] - 1
            Dim t As Tok = toks(k)
            If t.P("(") Then depth += 1
            If t.P(")") Then depth -= 1
            If depth = 0 AndAlso t.P(",") Then
                res.Add(cur)
                cur = New List(Of Tok)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Count > 0 OrElse res.Count > 0 Then res.Add(cur)
        Return res
    End Function

    Private Function MapError(ByVal ex As SqliteException) As SqlErr
        Dim m As RegularExpressions.Match = RegularExpressions.Regex.Match(ex.Message, "^SQLite Error \d+: '(.*)'\.?$", RegularExpressions.RegexOptions.Singleline)
        Dim text As String = If(m.Success, m.Groups(1).Value, ex.Message)
        If text.StartsWith("UNIQUE constraint failed: ") Then
            Dim parts As String() = text.Substring(26).Split(New String() {", "}, StringSplitOptions.None)
            Dim table As String = parts(0).Split("."c)(0)
            Dim key As String = table & "|" & String.Join(",", parts.Select(Function(p) p.Substring(p.IndexOf("."c) + 1)))
            Dim info As String() = Nothing
            If Not Keys.TryGetValue(key, info) Then info = {If(ex.SqliteExtendedErrorCode = 1555, "PRIMARY KEY", "UNIQUE KEY"), If(ex.SqliteExtendedErrorCode = 1555, "PK_", "UQ_") & table}
            If info(0) = "INDEX" Then Return New SqlErr(2601, 14, "Cannot insert duplicate key row in object 'dbo." & table & "' with unique index '" & info(1) & "'.")
            Return New SqlErr(2627, 14, "Violation of " & info(0) & " constraint '" & info(1) & "'. Cannot insert duplicate key in object 'dbo." & table & "'.")
        End If
        If text.StartsWith("NOT NULL constraint failed: ") Then
            Dim p As String() = text.Substring(28).Split("."c)
            Return New SqlErr(515, 16, "Cannot insert the value NULL into column '" & p(1) & "', table 'ICSDB.dbo." & p(0) & "'; column does not allow nulls. INSERT fails.")
        End If
        If text.StartsWith("no such table: ") Then Return New SqlErr(208, 16, "Invalid object name '" & text.Substring(15) & "'.")
        If text.StartsWith("no such column: ") Then Return New SqlErr(207, 16, "Invalid column name '" & text.Substring(16) & "'.")
        If text.StartsWith("Conversion failed") Then Return New SqlErr(245, 16, text)
        Return New SqlErr(50000, 16, text)
    End Function

    ' ================= tokenizer and rewriting =================

    Public Shared Function Tokenize(ByVal s As String) As List(Of Tok)
        Dim res As New List(Of Tok)
        Dim i As Integer = 0, n As Integer = s.Length
        Do While i < n
            Dim c As Char = s(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                Do While i < n AndAlso s(i) <> vbLf
                    i += 1
                Loop
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim depth As Integer = 0
                Do While i < n
                    If s(i) = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then depth += 1 : i += 2 : Continue Do
                    If s(i) = "*"c AndAlso i + 1 < n AndAlso s(i + 1) = "/"c Then
                        depth -= 1 : i += 2
                        If depth = 0 Then Exit Do
                        Continue Do
                    End If
                    i += 1
                Loop
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder
                i += 1
                Do While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue Do
                        Exit Do
                    End If
                    sb.Append(s(i)) : i += 1
                Loop
                i += 1
                res.Add(New Tok("s"c, sb.ToString()))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close As Char = If(c = "["c, "]"c, """"c)
                Dim e As Integer = s.IndexOf(close, i + 1)
                If e < 0 Then e = n
                res.Add(New Tok("q"c, s.Substring(i + 1, e - i - 1)))
                i = e + 1
            ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim st As Integer = i
                i += 1
                Do While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "@"c OrElse s(i) = "#"c OrElse s(i) = "$"c)
                    i += 1
                Loop
                res.Add(New Tok(If(c = "@"c, "v"c, "w"c), s.Substring(st, i - st)))
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                Dim st As Integer = i
                i += 2
                Do While i < n AndAlso Uri.IsHexDigit(s(i))
                    i += 1
                Loop
                res.Add(New Tok("x"c, s.Substring(st + 2, i - st - 2)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                Dim st As Integer = i
                Do While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c)
                    i += 1
                Loop
                If i < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) Then
                    i += 1
                    If i < n AndAlso (s(i) = "+"c OrElse s(i) = "-"c) Then i += 1
                    Do While i < n AndAlso Char.IsDigit(s(i))
                        i += 1
                    Loop
                End If
                res.Add(New Tok("n"c, s.Substring(st, i - st)))
            Else
                Dim two As String = If(i + 1 < n, s.Substring(i, 2), "")
                If {"<=", ">=", "<>", "!=", "!<", "!>", "+=", "-=", "*=", "/="}.Contains(two) Then
                    res.Add(New Tok("p"c, two)) : i += 2
                Else
                    res.Add(New Tok("p"c, c.ToString())) : i += 1
                End If
            End If
        Loop
        Return res
    End Function

    Private Shared ReadOnly FuncMap As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"ISNULL", "ifnull"}, {"LEN", "len_"}, {"CHARINDEX", "charindex_"}, {"SUBSTRING", "substr"},
        {"LEFT", "left_"}, {"RIGHT", "right_"}, {"YEAR", "year_"}, {"MONTH", "month_"}, {"DAY", "day_"},
        {"CONCAT", "concat_"}, {"FLOOR", "floor_"}, {"CEILING", "ceiling_"}, {"POWER", "power_"},
        {"SQRT", "sqrt_"}, {"ISNUMERIC", "isnumeric_"}, {"NEWID", "newid_"}, {"SCOPE_IDENTITY", "last_insert_rowid"},
        {"DATALENGTH", "length"}, {"COUNT_BIG", "count"}, {"SPACE", "space_"}, {"REPLICATE", "replicate_"},
        {"STR", "str_"}, {"ABS", "abs"}, {"GETDATE", "getdate_"}, {"GETUTCDATE", "getutcdate_"}, {"SYSDATETIME", "getdate_"},
        {"ERROR_MESSAGE", "error_message_"}, {"QUOTENAME", "quotename_"}}

    ''' <summary>Rewrites T-SQL tokens [from, to) as SQLite text; variables found go to used.</summary>
    Public Shared Function Translate(ByVal toks As List(Of Tok), ByVal from As Integer, ByVal [to] As Integer, ByVal used As HashSet(Of String)) As String
        Dim sb As New StringBuilder
        Dim depth As Integer = 0
        Dim limits As New Dictionary(Of Integer, String)
        Dim i As Integer = from
        Do While i < [to]
            Dim t As Tok = toks(i)
            Dim nx As Tok = If(i + 1 < [to], toks(i + 1), Nothing)
            Dim out As String = Nothing
            Select Case t.K
                Case "w"c
                    Dim u As String = t.U
                    If (u = "DBO" OrElse u = "ICSDB") AndAlso nx IsNot Nothing AndAlso nx.P(".") Then
                        i += 2 : Continue Do
                    End If
                    If nx IsNot Nothing AndAlso nx.P("(") AndAlso {"DATEADD", "DATEDIFF", "DATEPART", "DATENAME"}.Contains(u) Then
                        out = u.ToLowerInvariant() & "_('" & toks(i + 2).T.ToLowerInvariant() & "'"
                        i += 3
                        depth += 1
                    ElseIf nx IsNot Nothing AndAlso nx.P("(") AndAlso u = "CONVERT" Then
                        Dim k As Integer = i + 2
                        Dim type As String = ReadType(toks, k)
                        out = "convert_('" & type & "'"
                        i = k
                        depth += 1
                    ElseIf nx IsNot Nothing AndAlso nx.P("(") AndAlso u = "CAST" Then
                        Dim e As Integer = Match(toks, i + 1)
                        Dim asAt As Integer = i + 2, d As Integer = 0
                        Do While Not (d = 0 AndAlso toks(asAt).Kw("AS"))
                            If toks(asAt).P("(") Then d += 1
                            If toks(asAt).P(")") Then d -= 1
                            asAt += 1
                        Loop
                        Dim k As Integer = asAt + 1
                        out = "cast_(" & Translate(toks, i + 2, asAt, used) & ", '" & ReadType(toks, k) & "')"
                        i = e + 1
                    ElseIf nx IsNot Nothing AndAlso nx.P("(") AndAlso FuncMap.ContainsKey(u) Then
                        out = FuncMap(u)
                        i += 1
                    ElseIf u = "CURRENT_TIMESTAMP" Then
                        out = "getdate_()"
                        i += 1
                    ElseIf u = "TOP" Then
                        Dim e As Integer = i + 1
                        If toks(e).P("(") Then e = Match(toks, e)
                        Dim lim As String = Translate(toks, i + 1, e + 1, used)
                        i = e + 1
                        ' TOP n PERCENT sets no LIMIT, so every row is returned. SQL Server
                        ' returns only that share of the rows.
                        If i < [to] AndAlso toks(i).Kw("PERCENT") Then
                            i += 1
                        Else
                            limits(depth) = lim
                        End If
                        Continue Do
                    ElseIf u = "WITH" AndAlso nx IsNot Nothing AndAlso nx.P("(") AndAlso i + 2 < [to] AndAlso toks(i + 2).Kw("NOLOCK") Then
                        i = Match(toks, i + 1) + 1
                        Continue Do
                    ElseIf u = "INSERT" AndAlso nx IsNot Nothing AndAlso Not nx.Kw("INTO") Then
                        out = "INSERT INTO"
                        i += 1
                    ElseIf u = "DELETE" AndAlso nx IsNot Nothing AndAlso Not nx.Kw("FROM") Then
                        out = "DELETE FROM"
                        i += 1
                    ElseIf u = "TRUNCATE" AndAlso nx IsNot Nothing AndAlso nx.Kw("TABLE") Then
                        out = "DELETE FROM"
                        i += 2
                    Else
                        out = t.T
                        i += 1
                    End If
                Case "q"c
                    If (t.T.ToLowerInvariant() = "dbo" OrElse t.T.ToLowerInvariant() = "icsdb") AndAlso nx IsNot Nothing AndAlso nx.P(".") Then
                        i += 2 : Continue Do
                    End If
                    out = Q(t.T)
                    i += 1
                Case "v"c
                    Dim u As String = t.T.ToUpperInvariant()
                    If u = "@@ROWCOUNT" Then
                        out = "@__rowcount" : used.Add("__rowcount")
                    ElseIf u = "@@IDENTITY" Then
                        out = "last_insert_rowid()"
                    ElseIf u = "@@ERROR" OrElse u = "@@TRANCOUNT" Then
                        ' Both always read 0 here. In SQL Server, @@ERROR holds the last
                        ' statement's error number and @@TRANCOUNT the number of open
                        ' transactions.
                        out = "0"
                    Else
                        out = t.T.ToLowerInvariant()
                        used.Add(t.T.Substring(1))
                    End If
                    i += 1
                Case "s"c
                    out = "'" & t.T.Replace("'", "''") & "'"
                    i += 1
                Case "x"c
                    out = "X'" & t.T & If(t.T.Length Mod 2 = 1, "0", "") & "'"
                    i += 1
                Case Else
                    out = t.T
                    If t.P("(") Then depth += 1
                    If t.P(")") Then
                        If limits.ContainsKey(depth) Then sb.Append(" LIMIT " & limits(depth)) : limits.Remove(depth)
                        depth -= 1
                    End If
                    If t.T = "!<" Then out = ">="
                    If t.T = "!>" Then out = "<="
                    i += 1
            End Select
            sb.Append(out).Append(" "c)
        Loop
        If limits.ContainsKey(0) Then sb.Append(" LIMIT " & limits(0))
        Return sb.ToString()
    End Function

End Class

''' <summary>Splits T-SQL tokens into statements (T-SQL needs no semicolons) and nests IF/WHILE/BEGIN.</summary>
Public Class Parser
    Private ReadOnly toks As List(Of Tok)
    Private pos As Integer
    Private Shared ReadOnly Starts As New HashSet(Of String) From {"SELECT", "INSERT", "UPDATE", "DELETE", "IF", "ELSE", "BEGIN", "END",
        "DECLARE", "SET", "RETURN", "WHILE", "PRINT", "EXEC", "EXECUTE", "RAISERROR", "USE", "CREATE", "ALTER", "DROP", "TRUNCATE",
        "COMMIT", "ROLLBACK", "BREAK", "CONTINUE"}

    Public Sub New(ByVal toks As List(Of Tok))
        Me.toks = toks
    End Sub

    Public Function ParseAll() As List(Of Node)
        Dim res As New List(Of Node)
        Do While pos < toks.Count
            res.Add(ParseStatement())
        Loop
        Return res
    End Function

    Private Function Peek(ByVal k As Integer) As Tok
        Return If(pos + k < toks.Count, toks(pos + k), New Tok("p"c, ""))
    End Function

    Private Function Err() As SqlErr
        Return New SqlErr(156, 15, "Incorrect syntax near '" & Peek(0).T & "'.")
    End Function

    ''' <summary>Where the @v = items of a SELECT start (after TOP n), or -1 if it assigns none.</summary>
    Public Shared Function AssignStart(ByVal s As List(Of Tok)) As Integer
        Dim j As Integer = 1
        If j < s.Count AndAlso s(j).Kw("TOP") Then j = If(s(j + 1).P("("), Engine.Match(s, j + 1) + 1, j + 2)
        If j + 1 < s.Count AndAlso s(j).K = "v"c AndAlso s(j + 1).P("=") Then Return j
        Return -1
    End Function

    Private Function ParseStatement() As Node
        Dim t As Tok = Peek(0)
        If t.P(";") Then pos += 1 : Return New Node With {.Kind = "noop"}
        If t.K <> "w"c Then Throw Err()
        Select Case t.U
            Case "BEGIN"
                ' BEGIN TRAN and a following transaction name are dropped, so nothing is grouped
                ' into a transaction.
                If Peek(1).Kw("TRAN") OrElse Peek(1).Kw("TRANSACTION") Then
                    pos += 2
                    If Peek(0).K = "w"c AndAlso Not Starts.Contains(Peek(0).U) Then pos += 1
                    Return New Node With {.Kind = "noop"}
                End If
                If Peek(1).Kw("TRY") Then
                    pos += 2
                    Dim n As New Node With {.Kind = "try", .Body = Block("TRY")}
                    If Not (Peek(0).Kw("BEGIN") AndAlso Peek(1).Kw("CATCH")) Then Throw Err()
                    pos += 2
                    n.ElseNode = New Node With {.Kind = "block", .Body = Block("CATCH")}
                    Return n
                End If
                pos += 1
                Return New Node With {.Kind = "block", .Body = Block(Nothing)}
            Case "IF", "WHILE"
                pos += 1
                Dim n As New Node With {.Kind = t.U.ToLowerInvariant(), .Toks = Collect(t.U, False)}
                n.Body.Add(ParseStatement())
                If t.U = "IF" AndAlso Peek(0).Kw("ELSE") Then
                    pos += 1
                    n.ElseNode = ParseStatement()
                End If
                Return n
            Case "DECLARE"
                pos += 1
                Return New Node With {.Kind = "declare", .Toks = Collect("DECLARE", False)}
            Case "SET"
                pos += 1
                If Peek(0).K = "v"c Then Return New Node With {.Kind = "set", .Toks = Collect("SET", False)}
                ' SET options such as NOCOUNT, XACT_ABORT or IDENTITY_INSERT are read and thrown
                ' away without any effect.
                Collect("SET", False)
                Return New Node With {.Kind = "noop"}
            Case "RETURN"
                pos += 1
                ' The value after RETURN is discarded, so no return status reaches a caller.
                Collect("RETURN", False)
                Return New Node With {.Kind = "return"}
            Case "SELECT"
                Dim s As List(Of Tok) = Collect("SELECT", True)
                Return New Node With {.Kind = If(AssignStart(s) > 0, "assign", "sql"), .Toks = s}
            Case "INSERT", "UPDATE", "DELETE", "TRUNCATE", "WITH"
                Return New Node With {.Kind = "sql", .Toks = Collect(t.U, True)}
            Case "EXEC", "EXECUTE"
                pos += 1
                Return New Node With {.Kind = "exec", .Toks = Collect("EXEC", False)}
            Case "RAISERROR"
                pos += 1
                Return New Node With {.Kind = "raise", .Toks = Collect("RAISERROR", False)}
            ' These do nothing here. PRINT text is discarded, and ROLLBACK undoes nothing because
            ' each statement has already been applied. CONTINUE does not jump back to the WHILE
            ' test as in SQL Server; the statements after it still run.
            Case "PRINT", "USE", "COMMIT", "ROLLBACK", "CONTINUE"
                pos += 1
                Collect(t.U, False)
                Return New Node With {.Kind = "noop"}
            Case "BREAK"
                pos += 1
                Return New Node With {.Kind = "break"}
            Case "CREATE", "ALTER"
                If Peek(1).Kw("PROC") OrElse Peek(1).Kw("PROCEDURE") Then
                    Dim rest As List(Of Tok) = toks.GetRange(pos, toks.Count - pos)
                    pos = toks.Count
                    Return New Node With {.Kind = "proc", .Toks = rest}
                End If
                Return New Node With {.Kind = "ddl", .Toks = Collect(t.U, True)}
            Case "DROP"
                Return New Node With {.Kind = "ddl", .Toks = Collect(t.U, True)}
            Case Else
                Throw Err()
        End Select
    End Function

    ''' <summary>Statements up to END (END TRY / END CATCH when word is given).</summary>
    Private Function Block(ByVal word As String) As List(Of Node)
        Dim res As New List(Of Node)
        Do While pos < toks.Count AndAlso Not Peek(0).Kw("END")
            res.Add(ParseStatement())
        Loop
        If pos >= toks.Count Then Throw New SqlErr(102, 15, "Incorrect syntax: missing END.")
        pos += 1
        If word IsNot Nothing AndAlso Peek(0).Kw(word) Then pos += 1
        Return res
    End Function

    ''' <summary>The tokens of one statement, up to the keyword that starts the next one.</summary>
    Private Function Collect(ByVal stmt As String, ByVal includeFirst As Boolean) As List(Of Tok)
        Dim res As New List(Of Tok)
        If includeFirst Then res.Add(toks(pos)) : pos += 1
        Dim depth As Integer = 0, caseDepth As Integer = 0, sawValues As Boolean = False, sawSelect As Boolean = False, sawSet As Boolean = False
        Do While pos < toks.Count
            Dim t As Tok = toks(pos)
            If depth = 0 AndAlso t.P(";") Then pos += 1 : Exit Do
            If t.P("(") Then depth += 1
            If t.P(")") Then
                If depth = 0 Then Exit Do
                depth -= 1
            End If
            If depth = 0 AndAlso t.K = "w"c Then
                Dim prev As Tok = If(res.Count > 0, res(res.Count - 1), New Tok("p"c, ""))
                Select Case t.U
                    Case "CASE" : caseDepth += 1
                    Case "END"
                        If caseDepth = 0 Then Exit Do
                        caseDepth -= 1
                    Case "ELSE"
                        If caseDepth = 0 Then Exit Do
                    Case "VALUES" : sawValues = True
                    Case "SELECT"
                        If Not ((stmt = "INSERT" AndAlso Not sawValues AndAlso Not sawSelect) OrElse (stmt = "WITH" AndAlso prev.P(")")) OrElse prev.Kw("UNION") OrElse prev.Kw("ALL") OrElse prev.Kw("EXCEPT") OrElse prev.Kw("INTERSECT") OrElse prev.Kw("AS")) Then Exit Do
                    Case "SET"
                        If (stmt <> "UPDATE" AndAlso stmt <> "ALTER") OrElse sawSet Then Exit Do
                        sawSet = True
                    Case "INSERT", "UPDATE", "DELETE"
                        If Not prev.Kw("ON") AndAlso Not prev.Kw("FOR") AndAlso Not (stmt = "WITH" AndAlso prev.P(")")) Then Exit Do
                    Case Else
                        If Starts.Contains(t.U) AndAlso Not (t.U = "DROP" AndAlso stmt = "ALTER") AndAlso Not (t.U = "ALTER" AndAlso stmt = "ALTER") Then Exit Do
                End Select
            End If
            If depth = 0 AndAlso t.Kw("SELECT") Then sawSelect = True
            res.Add(t)
            pos += 1
        Loop
        Return res
    End Function
End Class
