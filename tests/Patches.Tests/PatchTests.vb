''' <summary>
''' One database stand-in for both tools: each builds its database layer once, from the registry,
''' the first time it is used.
''' </summary>
Public Class PatchDb
    Implements IDisposable

    Public ReadOnly Db As SqlStandIn
    ''' <summary>
    ''' A fresh temp folder per fixture, named from a new GUID. It is the tools' LoggingPath and
    ''' holds the Patch002 script files, and Dispose deletes it with everything in it.
    ''' </summary>
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "patch_" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' xUnit builds this fixture before any test class of the collection. The registry values are
    ''' therefore in place before a test class's field initializer creates a tool's form.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Work)
        Db = SqlStandIn.Start()
        TestRegistry.SetConfig("ICSDBConnectionString", Db.ConnectionString)
        TestRegistry.SetConfig("WMOCode", "40754")
        TestRegistry.SetConfig("LoggingPath", Work & "/")
    End Sub

    ''' <summary>Builds a table anew: from the given SQL, else as db/tables has it.</summary>
    Public Sub Recreate(ByVal Table As String, Optional ByVal Sql As String = Nothing)
        ' Plain DROP without IF EXISTS, so the table must already exist.
        Db.Execute("DROP TABLE " & Table)
        ' With Sql Nothing the table's file from the repository is used; for example,
        ' Recreate("tblDaily") runs db/tables/tblDaily.sql.
        Db.Execute(If(Sql, File.ReadAllText(Path.Combine(TestRegistry.RepoRoot(), "db", "tables", Table & ".sql"))))
    End Sub

    Public Function Column(ByVal Sql As String) As String()
        ' Each row becomes one string, its values joined by "|" in column order; for example, the
        ' row (40755101, 407551) gives "40755101|407551".
        Return Db.Execute(Sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) CStr(v)))).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
        Directory.Delete(Work, True)
    End Sub
End Class

''' <summary>
''' Both patch test classes share one PatchDb. Tables and registry values one test leaves are seen
''' by the next, which is why the test classes reset them in their constructors and Dispose.
''' </summary>
<CollectionDefinition("patch db")>
Public Class PatchDbCollection
    Implements ICollectionFixture(Of PatchDb)
End Class

Friend Module FormHelp
    Public Function Find(Of T As Control)(ByVal f As Form, ByVal Name As String) As T
        ' Searches nested controls too and takes the first control found with that name.
        Return CType(f.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Clicks a button; returns the texts of the message boxes it showed.</summary>
    Public Function Click(ByVal f As Form, ByVal Name As String) As List(Of String)
        Using m As New MsgBoxCatcher
            Find(Of Button)(f, Name).PerformClick()
            ' The texts are read while the catcher is still in scope, before it is disposed.
            Return m.Texts
        End Using
    End Function

    Public Function ColorOf(ByVal Box As RichTextBox, ByVal Text As String) As Color
        ' Only the first occurrence of Text is selected, so a line logged twice reports the colour
        ' of its first copy.
        Box.Select(Box.Text.IndexOf(Text), Text.Length)
        Return Box.SelectionColor
    End Function
End Module

<Collection("patch db")>
Public Class Patch001Tests
    Implements IDisposable

    Private ReadOnly P As PatchDb
    ''' <summary>
    ''' xUnit makes a new test-class instance for each test, so every test gets its own form.
    ''' </summary>
    Private ReadOnly F As New AWSPatch001_ChangeID.Form1

    Public Sub New(ByVal Db As PatchDb)
        P = Db
        ' throwOnMissing False lets this run when the flag is absent. Clearing it makes every test
        ' start as a first run of the tool.
        Registry.LocalMachine.CreateSubKey(TestRegistry.ConfigKey).DeleteValue("AWSPatch001-ChangeID", False)
        ' Links are deleted before modules because they point at modules through
        ' FK_LoggerModuleID.
        P.Db.Execute("DELETE FROM tblJoinSensorType_LoggerModule")
        P.Db.Execute("DELETE FROM tblLoggerModules")
        ' Show runs the form's Load, which fills TextBox1 with the station's code.
        F.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
    End Sub

    ''' <summary>
    ''' Each string holds a row's leading values, and the name column is appended. For example,
    ''' "407541, 40754" inserts (407541, 40754, 'module'), and "40754123, 407541" inserts (40754123,
    ''' 407541, 'sensor').
    ''' </summary>
    Private Sub Seed(ByVal Modules() As String, ByVal Joins() As String)
        For Each m As String In Modules
            P.Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName) VALUES (" & m & ", 'module')")
        Next
        For Each j As String In Joins
            P.Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, SensorAliasName) VALUES (" & j & ", 'sensor')")
        Next
    End Sub

    Private ReadOnly Property Log As RichTextBox
        Get
            Return Find(Of RichTextBox)(F, "RichTextBox1")
        End Get
    End Property

    <Fact>
    Public Sub Start_ReformatsOldIDsOfTheStation_AndRefusesASecondRun()
        ' Three modules of station 40754 and one of 40755, each with one link.
        Seed({"407541, 40754", "407542, 40754", "4075412, 40754", "407551, 40755"},
             {"40754123, 407541", "40754201, 407542", "407541205, 4075412", "40755101, 407551"})
        Assert.Equal("40754", Find(Of TextBox)(F, "TextBox1").Text)

        Assert.Equal({"successfully finished."}, Click(F, "Button1"))

        ' Traced from the expected rows, module 407541 splits as 40754 and 1 and becomes 4075401.
        ' 4075412 already has two digits after the code, so it stays, and 407551 belongs to
        ' another station and is kept.
        Dim modules As String() = {"407551", "4075401", "4075402", "4075412"}
        ' Links follow their module: 40754123 becomes 407540123 and 40754201 becomes 407540201,
        ' while 407541205 and 40755101 stay.
        Dim joins As String() = {"40755101|407551", "407540123|4075401", "407540201|4075402", "407541205|4075412"}
        ' Sorting is numeric, so the six-digit 407551 comes before 4075401.
        Assert.Equal(modules, P.Column("SELECT LoggerModuleID FROM tblLoggerModules ORDER BY LoggerModuleID"))
        Assert.Equal(joins, P.Column("SELECT JoinSensorType_LoggerModuleID, FK_LoggerModuleID FROM tblJoinSensorType_LoggerModule ORDER BY FK_LoggerModuleID"))
        Assert.Equal("True", TestRegistry.GetConfig("AWSPatch001-ChangeID"))
        Assert.Equal(Color.Green, ColorOf(Log, "FrcID,samplingID type changed."))
        Assert.Equal(Color.Green, ColorOf(Log, "LoggerModuleID  changed= 4075401"))
        Assert.Equal(Color.Green, ColorOf(Log, "JoinSensorType_LoggerModuleID  changed= 407540123"))

        ' The flag written by the first run makes the second click refuse, and the tables stay as
        ' the first run left them.
        Assert.Equal({"You use this app once.you can not use it again."}, Click(F, "Button1"))
        Assert.Equal(modules, P.Column("SELECT LoggerModuleID FROM tblLoggerModules ORDER BY LoggerModuleID"))
    End Sub

    <Fact>
    Public Sub Start_OnIDsAlreadyInTheNewForm_SkipsTheModulesAndSetsTheFlag()
        ' A seven-digit ID is already in the new form, so no module line is logged and the link
        ' keeps its ID.
        Seed({"4075401, 40754"}, {"407540123, 4075401"})
        Assert.Equal({"successfully finished."}, Click(F, "Button1"))
        Assert.Equal("True", TestRegistry.GetConfig("AWSPatch001-ChangeID"))
        Assert.DoesNotContain(Log.Lines, Function(l) l.StartsWith("LoggerModuleID  changed="))
        Assert.Equal({"407540123"}, P.Column("SELECT JoinSensorType_LoggerModuleID FROM tblJoinSensorType_LoggerModule"))
    End Sub

    <Fact>
    Public Sub Start_WhenTheDatabaseRefusesAnID_ShowsTheStepRed()
        ' A half-converted station: the new ID of module 1 is taken already.
        Seed({"407541, 40754", "4075401, 40754"}, {})
        Click(F, "Button1")
        Assert.Equal(Color.Red, ColorOf(Log, "LoggerModuleID  not changed."))
        ' The database's own error text ends up in the log.
        Assert.Contains("duplicate key", Log.Text)
        ' The refused rename leaves both rows as seeded.
        Assert.Equal({"407541", "4075401"}, P.Column("SELECT LoggerModuleID FROM tblLoggerModules ORDER BY LoggerModuleID"))
    End Sub

    <Fact>
    Public Sub Start_WhenTheModuleStepFails_LeavesTheFlagUnset()
        ' No logger modules: the module step fails, the link step has nothing to do.
        Assert.Empty(Click(F, "Button1"))
        Assert.Equal(Color.Red, ColorOf(Log, "LoggerModuleID  not changed."))
        ' A failed step leaves no value at all, not "False".
        Assert.Null(TestRegistry.GetConfig("AWSPatch001-ChangeID"))
    End Sub
End Class

<Collection("patch db")>
Public Class Patch002Tests
    Implements IDisposable

    Private ReadOnly P As PatchDb
    Private ReadOnly F As New AWSPatch002_ChangeID.Form1
    ''' <summary>
    ''' Only typed into txtpath and never written to disk.
    ''' </summary>
    Private ReadOnly Script As String

    ''' <summary>
    ''' Old-schema tables without Ext_Module and Is_Sent, the columns the patch adds.
    ''' </summary>
    Private Const OldModules As String = "CREATE TABLE tblLoggerModules (LoggerModuleID bigint NOT NULL PRIMARY KEY, WMOCode bigint NOT NULL, LoggerModuleName nvarchar(50) NULL)"
    Private Const OldDaily As String = "CREATE TABLE tblDaily (DailyID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY, WMOCode bigint NOT NULL, DateTimeMilady datetime NOT NULL, RainSum float NULL)"

    Public Sub New(ByVal Db As PatchDb)
        P = Db
        Script = Path.Combine(P.Work, "update.sql")
        Registry.LocalMachine.CreateSubKey(TestRegistry.ConfigKey).DeleteValue("AWSPatch002-ChangeID", False)
        F.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        ' The repository tables are already the patched schema, and the next test relies on
        ' starting from them.
        P.Recreate("tblLoggerModules")
        P.Recreate("tblDaily")
    End Sub

    Private ReadOnly Property Log As RichTextBox
        Get
            Return Find(Of RichTextBox)(F, "RichTextBox1")
        End Get
    End Property

    Private Sub Start(ByVal ScriptFile As String)
        Find(Of TextBox)(F, "txtpath").Text = ScriptFile
        ' A run through this helper must show no message box.
        Assert.Empty(Click(F, "Button1"))
    End Sub

    <Fact>
    Public Sub Start_PatchesAnOldSchemaOnce()
        P.Recreate("tblLoggerModules", OldModules)
        P.Recreate("tblDaily", OldDaily)
        ' A row is present so that the step setting Ext_Module to false has something to change.
        P.Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode) VALUES (4075401, 40754)")

        Start(Script)

        For Each line As String In {"ext_module added.", "Is_Sent added.", "Is_Sent default change.", "[Ext_Module]  changed to false"}
            Assert.Equal(Color.Green, ColorOf(Log, line))
        Next
        ' The script's path has no "sp", so no script ran.
        Assert.Equal(Color.Red, ColorOf(Log, "Script reader error."))
        Assert.False(CBool(P.Db.Execute("SELECT Ext_Module FROM tblLoggerModules").Rows(0)(0)))
        ' This row is inserted without Is_Sent, so its false value comes from the default the
        ' patch bound.
        P.Db.Execute("INSERT INTO tblDaily (WMOCode, DateTimeMilady) VALUES (40754, GETDATE())")
        Assert.False(CBool(P.Db.Execute("SELECT Is_Sent FROM tblDaily").Rows(0)(0)))
        Assert.Equal("True", TestRegistry.GetConfig("AWSPatch002-ChangeID"))

        Start(Script)
        ' The log keeps both runs, yet holds one "ext_module added." line, so the second run added
        ' nothing.
        Assert.Equal(1, Log.Lines.Count(Function(l) l.TrimEnd() = "ext_module added."))
    End Sub

    <Fact>
    Public Sub Start_OnAPatchedSchema_SaysItRanBefore()
        ' Starts on the repository schema, which already has both columns; two "ran before" lines
        ' are expected.
        Start(Script)
        Assert.Equal(2, Log.Lines.Count(Function(l) l.TrimEnd() = "You run this program before"))
        Assert.Contains("Is_Sent default can not change.Column already has a DEFAULT bound to it.", Log.Text)
        Assert.Equal(Color.Green, ColorOf(Log, "[Ext_Module]  changed to false"))
        Assert.Equal("True", TestRegistry.GetConfig("AWSPatch002-ChangeID"))
    End Sub

    <Fact>
    Public Sub Start_RunsTheChosenScript_RetryingCreateOfAnExistingProcedureAsAlter()
        TestRegistry.SetConfig("AWSPatch002-ChangeID", "True")
        ' This procedure already exists, so the script's CREATE PROCEDURE meets an existing name,
        ' and V = 2 afterwards shows the new body replaced it.
        P.Db.Execute("CREATE PROCEDURE usp_ScriptTest AS BEGIN SELECT 1 AS V END")
        ' This file name contains "sp", unlike update.sql.
        Dim file As String = Path.Combine(P.Work, "sp_update.sql")
        IO.File.WriteAllText(file, String.Join(vbCrLf, {"USE [ICSDB]", "GO",
            "CREATE TABLE tblScriptTest (ID int NOT NULL, Name nvarchar(20) NULL)", "GO",
            "CREATE PROCEDURE usp_ScriptTest AS BEGIN SELECT 2 AS V END", "GO",
            "INSERT INTO tblScriptTest (ID, Name) VALUES (1, 'one')", "GO", ""}))
        Try
            Start(file)
            Assert.Equal(2, CInt(P.Db.Execute("EXEC usp_ScriptTest").Rows(0)("V")))
            Assert.Equal({"1|one"}, P.Column("SELECT ID, Name FROM tblScriptTest"))
            Assert.DoesNotContain("Error", Log.Text)
            Assert.Contains("Script reader successful.", Log.Text)
        Finally
            P.Db.Execute("DROP PROCEDURE usp_ScriptTest")
            P.Db.Execute("DROP TABLE tblScriptTest")
        End Try
    End Sub

    <Fact>
    Public Sub Parsefile_DropsTheHeaders_SplitsOnGo_AndRunsThePieceAfterTheLastGo()
        P.Db.Execute("CREATE TABLE tblScriptTest (ID int NOT NULL)")
        Dim file As String = Path.Combine(P.Work, "sp_split.sql")
        ' The SET header lines are dropped. A lowercase "go" also splits, and the last INSERT has
        ' no GO after it, yet it must still run, giving rows 1, 2 and 3.
        IO.File.WriteAllText(file, String.Join(vbCrLf, {"SET ANSI_NULLS ON", "GO", "SET QUOTED_IDENTIFIER ON", "GO",
            "INSERT INTO tblScriptTest (ID) VALUES (1)", "go",
            "INSERT INTO tblScriptTest (ID) VALUES (2)", "GO",
            "INSERT INTO tblScriptTest (ID) VALUES (3)"}))
        Try
            F.Parsefile(file)
            Assert.Equal({"1", "2", "3"}, P.Column("SELECT ID FROM tblScriptTest ORDER BY ID"))
            ' An empty log shows no piece failed.
            Assert.Equal("", Log.Text)
        Finally
            P.Db.Execute("DROP TABLE tblScriptTest")
        End Try
    End Sub

    <Fact>
    Public Sub Parsefile_SplitsOnlyAtGoLines_NotInsideNames()
        Dim file As String = Path.Combine(P.Work, "sp_category.sql")
        ' "cargo" and "Category" both contain "go", so the intact row shows splitting happens only
        ' at lines that are GO alone.
        IO.File.WriteAllText(file, String.Join(vbCrLf, {"CREATE TABLE tblScriptTest (ID int NOT NULL, Category nvarchar(20) NULL)", "GO",
            "INSERT INTO tblScriptTest (ID, Category) VALUES (1, 'cargo')", "GO", ""}))
        Try
            F.Parsefile(file)
            Assert.Equal({"1|cargo"}, P.Column("SELECT ID, Category FROM tblScriptTest"))
            Assert.Equal("", Log.Text)
        Finally
            P.Db.Execute("DROP TABLE tblScriptTest")
        End Try
    End Sub
End Class
