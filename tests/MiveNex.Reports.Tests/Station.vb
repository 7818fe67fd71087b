''' <summary>
''' One database stand-in and one registry for every test here: station 40754 with its heights,
''' bulletin header codes and a logged-in observer, set before any type of the program is touched.
''' </summary>
Public Class Station
    Implements IDisposable

    Public ReadOnly Db As SqlStandIn
    Public ReadOnly Dir As String

    Public Sub New()
        Dir = Path.Combine(Path.GetTempPath(), "mivenex-reports-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Db = SqlStandIn.Start()
        For Each kv As String() In {({"ICSDBConnectionString", Db.ConnectionString}), ({"WMOCode", "40754"}), ({"language", "فارسی"}),
                                   ({"LoggingPath", Dir & "/"}), ({"Username", "observer"}), ({"rbSonati", "False"}), ({"rbKhokar", "True"}),
                                   ({"Ht1", "1190.8"}), ({"Ht2", "1190.8"}), ({"Ertefa", "chbxkhodkar"}), ({"ServerIcaocode", "OIII"}),
                                   ({"CountryMessageSM1", "IR"}), ({"CountryMessageSM2", "40"}), ({"CountryMessageSI1", "IR"}), ({"CountryMessageSI2", "41"}),
                                   ({"CountryMessageSA1", "IR"}), ({"CountryMessageSA2", "31"}), ({"CountryMessageSP1", "IR"}), ({"CountryMessageSP2", "31"}),
                                   ({"CountryMessageCS1", "IR"}), ({"CountryMessageCS2", "40"}), ({"Windunit", "1"}), ({"ZCZC", "41"})}
            SetConfig(kv(0), kv(1))
        Next
        Db.Execute("INSERT INTO tblStationType (StationTypeName) VALUES ('Synoptic')")
        Db.Execute("INSERT INTO tblTypesOfCommunication (TypeOfCommunicationName) VALUES ('LAN')")
        Db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID, FK_TypeOfCommunicationID) " &
                   "VALUES (40754, 'OIII', 'Test', '51.31', '35.68', 1190.8, 1, 1)")
        Db.Execute("INSERT INTO tblUser (UserName, UserPassword, IsAdmin) VALUES ('observer', '1', 1)")
        SetField("mdlConfig", "stWmocode", 40754L)
        SetField("mdlConfig", "stIKoCode", "OIII")
        SetField("mdlConfig", "stName", "Test")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
        Try
            Directory.Delete(Dir, True)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>No stored reports: each test stores its own, under IDs that another test may use.</summary>
    Public Sub Clear()
        Db.Execute("DELETE FROM tblReports")
        Db.Execute("DELETE FROM tblMiscellaneous")
    End Sub

    ''' <summary>Everything the program logged so far.</summary>
    Public Function Logs() As String
        Dim sb As New Text.StringBuilder
        For Each f As String In Directory.GetFiles(Dir, "*.txt", SearchOption.AllDirectories)
            sb.Append(File.ReadAllText(f))
        Next
        Return sb.ToString
    End Function

    ''' <summary>The stored row of a report type, the newest first.</summary>
    Public Function Report(ByVal type As String) As DataRow
        Dim t As DataTable = Db.Execute("SELECT * FROM tblReports WHERE ReportTypeName = '" & type & "' ORDER BY ReportDateTime DESC")
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0))
    End Function

    ''' <summary>Marks every stored row sent, as the report sender does, and waits (pumping messages)
    ''' until the status label turns green.</summary>
    Public Shared Function TurnsGreen(ByVal s As Station, ByVal label As Label, Optional ByVal table As String = "tblReports") As Boolean
        s.Db.Execute("UPDATE " & table & " SET SentToSwitch = 1")
        Dim deadline As DateTime = Now.AddSeconds(15)
        Do Until Now > deadline
            Application.DoEvents()
            If label.ForeColor = Color.DarkGreen Then Return True
            Threading.Thread.Sleep(100)
        Loop
        Return False
    End Function

    ''' <summary>The program's own message text.</summary>
    Public Shared Function Msg(ByVal code As String) As String
        Return CStr(Invoke("mdlMSGBox", "GetMsgByCode_Lang", code, "فارسی"))
    End Function

    Public Shared Function ProgramType(ByVal name As String) As Type
        Return GetType(frmMain).Assembly.GetType("MiveNex." & name, True)
    End Function

    Public Shared Sub SetField(ByVal typeName As String, ByVal field As String, ByVal value As Object)
        ProgramType(typeName).GetField(field, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, value)
    End Sub

    ''' <summary>Calls a form's own handler (or a module's method) by name.</summary>
    Public Shared Function Invoke(ByVal target As Object, ByVal method As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is String, ProgramType(CStr(target)), target.GetType)
        Dim m = t.GetMethods(Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance).First(Function(x) x.Name = method AndAlso x.GetParameters.Length = args.Length)
        Try
            Return m.Invoke(If(TypeOf target Is String, Nothing, target), args)
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Clicks a form's button through its own Click handler.</summary>
    Public Shared Sub Click(ByVal form As Form, ByVal button As String)
        CType(Part(form, button), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Opens a report form through the main window's menu handler, which shows it and sets
    ''' its mdlConfig pointer; runs body on it, then closes and disposes it.</summary>
    Public Shared Sub OnForm(ByVal main As Form, ByVal menu As String, ByVal pointer As String, ByVal body As Action(Of Form))
        Invoke(main, menu, Nothing, EventArgs.Empty)
        Dim f As Form = CType(ProgramType("mdlConfig").GetField(pointer).GetValue(Nothing), Form)
        Try
            body(f)
        Finally
            f.Close()
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs open (which shows a form modally, as the main window's handler does) and, once the
    ''' form named by its pointer (or, with none, by its name) is up, body on it; then closes and
    ''' disposes it. body's failure is rethrown.
    ''' </summary>
    Public Shared Sub Modal(ByVal open As Action, ByVal pointer As String, ByVal body As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim shown As Form = Nothing
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim fi = ProgramType("mdlConfig").GetField(pointer)
                               Dim f As Form = If(fi Is Nothing, Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = pointer), CType(fi.GetValue(Nothing), Form))
                               If f Is Nothing OrElse Not f.Visible Then Return
                               t.Stop()
                               shown = f
                               Try
                                   body(f)
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               f.Close()
                           End Sub
        t.Start()
        open()
        t.Dispose()
        ' A form shown modally is only hidden when it closes: disposed here, not by the finalizer.
        If shown IsNot Nothing Then shown.Dispose()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>A control or field of a form (designer members are Friend), by name.</summary>
    Public Shared Function Part(ByVal target As Object, ByVal name As String) As Object
        Dim flags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim p = target.GetType.GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(target, Nothing)
        Return target.GetType.GetField(name, flags).GetValue(target)
    End Function

    Public Shared Sub SetText(ByVal form As Form, ByVal ParamArray pairs() As String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            CType(Part(form, pairs(i)), Control).Text = pairs(i + 1)
        Next
    End Sub

    ''' <summary>Reads a BUFR message back with bufr_dump (libeccodes-tools): key → value, in order.</summary>
    Public Shared Function Decode(ByVal message As Byte()) As List(Of KeyValuePair(Of String, String))
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllBytes(file, message)
        Dim p As New Process
        p.StartInfo = New ProcessStartInfo("bufr_dump", "-jf " & file) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        p.Start()
        Dim json As String = p.StandardOutput.ReadToEnd()
        Dim err As String = p.StandardError.ReadToEnd()
        p.WaitForExit()
        IO.File.Delete(file)
        If p.ExitCode <> 0 Then Throw New Exception("bufr_dump: " & err)
        Dim result As New List(Of KeyValuePair(Of String, String))
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(json, """key"" : ""(\w+)"",\s*""value"" : (""[^""]*""|[^,\r\n}]+)")
            result.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value.Trim(""""c, " "c)))
        Next
        Return result
    End Function

    Public Shared Function Value(ByVal decoded As List(Of KeyValuePair(Of String, String)), ByVal key As String) As String
        Return decoded.First(Function(k) k.Key = key).Value
    End Function
End Class

<CollectionDefinition("Reports")>
Public Class ReportsCollection
    Implements ICollectionFixture(Of Station)
End Class
