''' <summary>
''' One database stand-in and one registry for the whole assembly: 001's module globals
''' (mduMain.DatabaseLayer) are built from the registry on first use.
''' A station, an administrators' group and a restricted group with one user each.
''' </summary>
Public Class SessionFixture
    Implements IDisposable

    Public ReadOnly Db As SqlStandIn
    Public ReadOnly Dir As String

    Public Sub New()
        Db = SqlStandIn.Start()
        Dir = Path.Combine(Path.GetTempPath(), "mivenex-session-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        SetConfig("ICSDBConnectionString", Db.ConnectionString)
        SetConfig("WMOCode", "40754")
        SetConfig("language", "فارسی")
        SetConfig("LoggingPath", Dir & "/")
        SetConfig("rbKhokar", "True")
        SetConfig("rbSonati", "False")
        Db.Execute("INSERT INTO tblStationType (StationTypeName) VALUES ('Synoptic')")
        Db.Execute("INSERT INTO tblTypesOfCommunication (TypeOfCommunicationName) VALUES ('LAN')")
        Db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID, FK_TypeOfCommunicationID) " &
                   "VALUES (40754, 'OIII', 'Tehran', '51.31', '35.68', 1190.8, 1, 1)")
        Db.Execute("INSERT INTO tblGroup (GroupName, GroupRights, GroupWelcomeMessage) VALUES ('Observers', 1, 'observers')")
        Db.Execute("INSERT INTO tblUser (UserName, UserPassword, FK_GroupID, WMOCode) VALUES ('admin', 'a1', 1, 40754)")
        Db.Execute("INSERT INTO tblUser (UserName, UserPassword, FK_GroupID, WMOCode) VALUES ('observer', 'o1', 2, 40754)")
        SetModuleField("mdlConfig", "stWmocode", 40754L)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are disposed here, not by the finalizer when the test domain unloads.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.InvokeRequired Then f.Dispose()
        Next
        Dim forms As Object = GetType(frmLogIn).Assembly.GetType("MiveNex.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        For Each fi As FieldInfo In forms.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            Dim f As Form = TryCast(fi.GetValue(forms), Form)
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Db.Dispose()
    End Sub
End Class

<CollectionDefinition("session")>
Public Class SessionCollection
    Implements ICollectionFixture(Of SessionFixture)
End Class

''' <summary>Drives the program's forms as a user would: runs handlers, fills dialogs as they open.</summary>
Public Module UI
    ''' <summary>Calls a form's own event handler by name (private handlers included).</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        Dim m As MethodInfo = target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            m.Invoke(target, New Object() {target, If(e, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>The program's default instance of a form (My.Forms.name), as its own code reaches it.</summary>
    Public Function DefaultForm(ByVal name As String) As Form
        Dim my As Type = GetType(frmLogIn).Assembly.GetType("MiveNex.My.MyProject")
        Dim forms As Object = my.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    Public Function Ctl(Of T)(ByVal f As Object, ByVal name As String) As T
        Dim fi As FieldInfo = f.GetType().GetField("_" & name, BindingFlags.Instance Or BindingFlags.NonPublic)
        If fi IsNot Nothing Then Return CType(fi.GetValue(f), T)
        Return CType(f.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(f), T)
    End Function

    ''' <summary>Calls a member of one of the program's modules (they are Friend).</summary>
    Public Function CallModule(ByVal moduleName As String, ByVal method As String, ParamArray args() As Object) As Object
        Dim t As Type = GetType(frmLogIn).Assembly.GetType("MiveNex." & moduleName)
        Try
            Return t.GetMethod(method, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Nothing, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Sets a field of one of the program's modules, as its main window's Load does.</summary>
    Public Sub SetModuleField(ByVal moduleName As String, ByVal field As String, ByVal value As Object)
        GetType(frmLogIn).Assembly.GetType("MiveNex." & moduleName).GetField(field, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(Nothing, value)
    End Sub

    Public Function Msg(ByVal code As String) As String
        Return CStr(CallModule("mdlMSGBox", "GetMsgByCode_Lang", code, "فارسی"))
    End Function

    ''' <summary>Runs a main-window menu handler; the action drives the form it opens, then closes it.</summary>
    Public Function Open(ByVal handler As String, ByVal formName As String, ByVal act As Action(Of Form), Optional ByVal mainForm As String = "frmMain", Optional ByVal setup As Action(Of DialogDriver) = Nothing) As List(Of String)
        Dim errors As New List(Of Exception)
        Using driver As New DialogDriver
            driver.Answer(DialogResult.OK)
            driver.On(formName, Sub(frm)
                                    Pump()
                                    Try
                                        act(frm)
                                    Catch ex As Exception
                                        errors.Add(ex)
                                    End Try
                                    If Not frm.IsDisposed Then frm.Close()
                                End Sub)
            If setup IsNot Nothing Then setup(driver)
            Raise(DefaultForm(mainForm), handler)
            Dim until As DateTime = Now.AddSeconds(20)
            Do While driver.Seen.Count = 0 AndAlso Now < until
                Pump(100)
            Loop
            Do While Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType().Name = formName) AndAlso Now < until
                Pump(100)
            Loop
            Pump(300)
            If errors.Count > 0 Then Throw errors(0)
            Assert.Equal(formName, driver.Seen.FirstOrDefault())
            Return driver.Texts
        End Using
    End Function

    Public Sub Pump(Optional ByVal ms As Integer = 300)
        Dim until As DateTime = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module

''' <summary>
''' While in use, acts on each dialog the code opens with ShowDialog: the action for its form type
''' fills it and presses its buttons (the action must close it). A timer does not tick again while
''' its own tick runs, so each action gets a fresh timer for the dialogs it opens in turn.
''' </summary>
Public Class DialogDriver
    Implements IDisposable

    Private ReadOnly Actions As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Done As New HashSet(Of Form)
    Private ReadOnly Timers As New List(Of Timer)
    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Texts As New List(Of String)
    Public ReadOnly SeenForms As New List(Of Form)

    Public Sub New()
        NewTimer()
    End Sub

    Private Function NewTimer() As Timer
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, AddressOf Scan
        Timers.Add(t)
        t.Start()
        Return t
    End Function

    Public Sub [On](ByVal formName As String, ByVal act As Action(Of Form))
        Actions(formName) = act
    End Sub

    ''' <summary>Message boxes: their texts are kept in Texts and each is answered with the given button.</summary>
    Public Sub Answer(ByVal result As DialogResult)
        [On]("MessageBoxForm", Sub(b)
                                   Dim fi As FieldInfo = b.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   Texts.Add(If(fi Is Nothing, b.Text, CStr(fi.GetValue(b))))
                                   ' A box another thread shows is answered on that thread.
                                   If b.InvokeRequired Then
                                       b.BeginInvoke(New Action(Sub() b.DialogResult = result))
                                   Else
                                       b.DialogResult = result
                                   End If
                               End Sub)
    End Sub

    Private Sub Scan(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Done.Contains(f) OrElse Not f.Visible OrElse Not Actions.ContainsKey(f.GetType().Name) Then Continue For
            Done.Add(f)
            Seen.Add(f.GetType().Name)
            SeenForms.Add(f)
            Dim inner As Timer = NewTimer()
            Try
                Actions(f.GetType().Name)(f)
            Finally
                inner.Stop()
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each t As Timer In Timers
            t.Stop()
            t.Dispose()
        Next
        ' Dialogs closed after ShowDialog stay undisposed; left to the finalizer they fail when
        ' the test domain unloads.
        For Each f As Form In SeenForms
            If Not f.IsDisposed AndAlso Not f.InvokeRequired Then f.Dispose()
        Next
    End Sub
End Class
