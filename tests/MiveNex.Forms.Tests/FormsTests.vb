''' <summary>
''' The station 40754 with an administrator, the program in Farsi, a logging folder of its own.
''' Set before any type of the program is touched: its modules read the registry on first use.
''' </summary>
Public Class Station
    Implements IDisposable

    Public ReadOnly Db As SqlStandIn
    Public ReadOnly Dir As String
    Private ReadOnly OldDirectory As String

    Public Sub New()
        Dir = Path.Combine(Path.GetTempPath(), "mivenex-forms-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Db = SqlStandIn.Start()
        SetConfig("ICSDBConnectionString", Db.ConnectionString)
        SetConfig("WMOCode", "40754")
        SetConfig("language", "فارسی")
        SetConfig("LoggingPath", Dir & "/")
        SetConfig("chbxAlways", "False")
        ' What the program's start (frmStart) and the station settings (frmWMOCode) store.
        SetConfig("rbKhokar", "True")
        SetConfig("rbSonati", "False")
        SetConfig("Ht1", "1190")
        SetConfig("Ht2", "1191")
        ' The program runs from its own folder (Pics, ICONS beside the exe).
        OldDirectory = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        Db.Execute("INSERT INTO tblStationType (StationTypeName) VALUES ('Synoptic')")
        Db.Execute("INSERT INTO tblTypesOfCommunication (TypeOfCommunicationName) VALUES ('LAN')")
        Db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID, FK_TypeOfCommunicationID) " &
                   "VALUES (40754, 'OIII', 'Tehran', '51.31', '35.68', 1190.8, 1, 1)")
        Db.Execute("INSERT INTO tblUser (UserName, UserPassword, FK_GroupID, WMOCode) VALUES ('admin', 'a1', 1, 40754)")
        GetType(frmMain).Assembly.GetType("MiveNex.mdlConfig").GetField("stWmocode", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(Nothing, 40754L)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
        Environment.CurrentDirectory = OldDirectory
        ' The other test assemblies of the run share the registry.
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ConfigKey, True)
            For Each name As String In {"chbxAlways", "rbKhokar", "rbSonati", "Ht1", "Ht2"}
                k.DeleteValue(name, False)
            Next
        End Using
    End Sub
End Class

''' <summary>
''' Every form the main windows' menus and tool bars open, as an administrator sees them in Farsi:
''' each opens without an error and with its captions, and each message box shows its text.
''' </summary>
Public Class FormsTests
    Implements IClassFixture(Of Station)

    ' Items that end the program, log out, dial, disconnect or run the updater open no form.
    Private Shared ReadOnly NotForms As String() = {"mnuSubExit", "mnuSubLogOut", "tsLogOut", "mnusubDial", "tsDial", "tsDisconnenct", "بروزرسانیToolStripMenuItem"}

    Private Shared Function DefaultForm(ByVal name As String) As Form
        Dim my As Type = GetType(frmMain).Assembly.GetType("MiveNex.My.MyProject")
        Dim forms As Object = my.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    Private Shared Sub Pump(ByVal ms As Integer)
        Dim until As DateTime = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>A text still a resource key, or no text at all.</summary>
    Private Shared Function Untranslated(ByVal text As String) As Boolean
        Return String.IsNullOrWhiteSpace(text) OrElse Regex.IsMatch(text, "^_\d+$|^Rsrc")
    End Function

    Private Shared Function Farsi(ByVal text As String) As Boolean
        Return Regex.IsMatch(If(text, ""), "[\u0600-\u06FF]")
    End Function

    Private Shared Iterator Function Items(ByVal c As Control) As IEnumerable(Of ToolStripItem)
        For Each strip As ToolStrip In Controls(c).OfType(Of ToolStrip)()
            For Each i As ToolStripItem In SubItems(strip.Items)
                Yield i
            Next
        Next
    End Function

    Private Shared Iterator Function SubItems(ByVal list As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        For Each i As ToolStripItem In list
            Yield i
            If TypeOf i Is ToolStripDropDownItem Then
                For Each s As ToolStripItem In SubItems(CType(i, ToolStripDropDownItem).DropDownItems)
                    Yield s
                Next
            End If
        Next
    End Function

    ''' <summary>An item a user can click: it and every menu above it enabled and shown.</summary>
    Private Shared Function Reachable(ByVal i As ToolStripItem) As Boolean
        Do While i IsNot Nothing
            If Not i.Enabled OrElse Not i.Available Then Return False
            i = i.OwnerItem
        Loop
        Return True
    End Function

    Private Shared Iterator Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y As Control In Controls(x)
                Yield y
            Next
        Next
    End Function

    ''' <summary>Captions of a form and its controls that are empty or still resource keys.</summary>
    Private Shared Function CaptionFaults(ByVal f As Form) As IEnumerable(Of String)
        Dim faults As New List(Of String)
        If Untranslated(f.Text) OrElse f.Text = f.Name Then faults.Add(f.Name & " caption '" & f.Text & "'")
        For Each c As Control In Controls(f)
            If Regex.IsMatch(If(c.Text, ""), "^_\d+$|^Rsrc") Then faults.Add(f.Name & "." & c.Name & " '" & c.Text & "'")
        Next
        For Each i As ToolStripItem In Items(f)
            If Not TypeOf i Is ToolStripSeparator AndAlso i.Available AndAlso i.Image Is Nothing AndAlso TypeOf i Is ToolStripMenuItem AndAlso Untranslated(i.Text) Then faults.Add(f.Name & "." & i.Name & " '" & i.Text & "'")
        Next
        Return faults
    End Function

    Private Shared Sub LogIn()
        Dim frm As New frmLogIn
        frm.Show()
        Pump(300)
        Dim users As ComboBox = CType(GetType(frmLogIn).GetField("_cmboUsername", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), ComboBox)
        users.SelectedIndex = users.Items.IndexOf("admin")
        CType(GetType(frmLogIn).GetField("_txtPassword", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), TextBox).Text = "a1"
        CType(GetType(frmLogIn).GetField("_btnLogin", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks every enabled menu item and tool-bar button of both main windows, then opens, as
    ''' their openers do (New, Show), the forms those forms open. Each form that opens, modal ones
    ''' too, is checked and closed.
    ''' </summary>
    <Fact>
    Public Sub EveryFormTheMainWindowsReachShowsInFarsi()
        Dim problems As New List(Of String)
        Dim seen As New List(Of String)
        Dim opened As New HashSet(Of String)
        Dim keep As New HashSet(Of Form)
        Dim pending As New HashSet(Of Form), done As New HashSet(Of Form)
        Dim current As String = ""
        Dim unhandled As Threading.ThreadExceptionEventHandler = Sub(o, e) problems.Add(current & ": " & e.Exception.ToString())
        AddHandler Application.ThreadException, unhandled
        ' Checks and closes each form that has been up for one tick (its Load has run).
        Dim closeNew As Action = Sub()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         If keep.Contains(f) OrElse done.Contains(f) OrElse Not f.Visible OrElse f.GetType().Name = "MessageBoxForm" Then Continue For
                                         If pending.Add(f) Then Continue For
                                         done.Add(f)
                                         opened.Add(f.GetType().Name)
                                         seen.Add(current & " > " & f.Name & " '" & f.Text & "'" & If(Farsi(f.Text), "", " (not Farsi)"))
                                         Try
                                             If TypeOf f Is ThreadExceptionDialog Then problems.Add(current & ": error dialog " & f.Text)
                                             problems.AddRange(CaptionFaults(f).Select(Function(x) current & ": " & x))
                                             f.Close()
                                             If f.Visible Then f.Hide()
                                         Catch ex As Exception
                                             problems.Add(current & ": " & f.Name & ": " & ex.ToString())
                                         End Try
                                     Next
                                 End Sub
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub(o, e) closeNew()
        Using boxes As New MsgBoxCatcher
            Dim open As Action(Of String, Action) = Sub(label, act)
                                                        current = label
                                                        pending.Clear()
                                                        done.Clear()
                                                        Dim boxCount As Integer = boxes.Texts.Count
                                                        Dim formCount As Integer = seen.Count
                                                        Try
                                                            act()
                                                        Catch ex As Exception
                                                            problems.Add(label & ": " & ex.ToString())
                                                        End Try
                                                        Pump(800)
                                                        closeNew()
                                                        closeNew()
                                                        For Each t As String In boxes.Texts.Skip(boxCount).ToList()
                                                            seen.Add(label & " > message '" & t & "'")
                                                            If Untranslated(t) Then problems.Add(label & ": message box '" & t & "'")
                                                        Next
                                                        If seen.Count = formCount Then seen.Add(label & " > nothing")
                                                        ' A closed dialog is only hidden: disposed here, not later by a finalizer.
                                                        For Each f As Form In done
                                                            If Not f.IsDisposed Then f.Dispose()
                                                        Next
                                                    End Sub
            closer.Start()
            For Each name As String In {"frmMain", "frmMainSonati"}
                Dim main As Form = DefaultForm(name)
                keep.Add(main)
                main.Show()
                Pump(1500)
                If name = "frmMain" Then LogIn() : Pump(1000)
                problems.AddRange(CaptionFaults(main))
                For Each item As ToolStripItem In Items(main).ToList()
                    If NotForms.Contains(item.Name) OrElse Not Reachable(item) Then Continue For
                    If TypeOf item Is ToolStripMenuItem AndAlso CType(item, ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).Any(Function(x) x.Available) Then Continue For
                    If TypeOf item Is ToolStripButton OrElse TypeOf item Is ToolStripMenuItem Then open(name & "." & item.Name, AddressOf item.PerformClick)
                Next
                main.Hide()
            Next
            ' The forms those forms open (code pickers, sub-settings, charts). The start forms end the
            ' program when closed; no menu opens frmSMSConfig (its opener has no item).
            For Each t As Type In GetType(frmMain).Assembly.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso x.GetConstructor(Type.EmptyTypes) IsNot Nothing).OrderBy(Function(x) x.Name)
                If opened.Contains(t.Name) OrElse {"frmMain", "frmMainSonati", "frmStart", "frmLanguage", "frmSMSConfig"}.Contains(t.Name) Then Continue For
                open(t.Name, Sub() CType(Activator.CreateInstance(t), Form).Show())
            Next
            closer.Dispose()
        End Using
        RemoveHandler Application.ThreadException, unhandled
        Assert.True(problems.Count = 0, String.Join(Environment.NewLine, problems.Concat({"Opened:"}).Concat(seen)))
    End Sub

    ''' <summary>A station with no sensors: the report by sensor name says so in Farsi.</summary>
    <Fact>
    Public Sub AMessageBoxShowsItsFarsiText()
        Using boxes As New MsgBoxCatcher
            Dim frm As New frmReportBySensorName
            frm.Show()
            Pump(1500)
            frm.Close()
            Assert.Contains("سنسوری برای این ایستگاه تعریف نشده است", boxes.Texts)
        End Using
    End Sub
End Class
