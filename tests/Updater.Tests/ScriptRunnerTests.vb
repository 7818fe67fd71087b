''' <summary>
''' Updater.Parsefile, the "sp" script runner, against the SQL Server stand-in.
''' </summary>
Public Class ScriptRunnerTests
    ''' <summary>
    ''' The Luncher assembly's folder; scripts go into its AWSDownload subfolder and logs are read
    ''' from its log subfolder.
    ''' </summary>
    Private ReadOnly AppDir As String = Path.GetDirectoryName(GetType(Luncher.Updater).Assembly.Location)

    Private Function RunScript(ByVal Name As String, ByVal Script As String) As String
        Directory.CreateDirectory(Path.Combine(AppDir, "AWSDownload"))
        Directory.CreateDirectory(Path.Combine(AppDir, "log"))
        ' Converts LF line ends to CRLF before writing.
        File.WriteAllText(Path.Combine(AppDir, "AWSDownload", Name), Script.Replace(vbLf, vbCrLf))
        ' The log is named SPLogs_ plus month and day; deleting it first means only this run's
        ' lines are returned.
        Dim log As String = Path.Combine(AppDir, "log", "SPLogs_" & Format(Date.Now, "MMdd") & ".txt")
        File.Delete(log)
        Using f As New Luncher.Updater
            f.Parsefile(Name)
        End Using
        ' Returns an empty string when the run wrote no log.
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    <Fact>
    Public Sub Script_RunsEachBatch_AndRerunAltersExistingProcedure()
        Using db = SqlStandIn.Start()
            ' Points the updater's connection string at this test's database process before the
            ' script runs.
            TestRegistry.SetConfig("ICSDBConnectionString", db.ConnectionString)
            Dim log As String = RunScript("sp01.sql",
                "USE [ICSDB]" & vbLf & "GO" & vbLf & "SET ANSI_NULLS ON" & vbLf & "GO" & vbLf & "SET QUOTED_IDENTIFIER ON" & vbLf & "GO" & vbLf &
                "CREATE TABLE tblUpdTest (ID int, Name nvarchar(50))" & vbLf & "GO" & vbLf &
                "INSERT INTO tblUpdTest (ID, Name) VALUES (1, 'a')" & vbLf & "GO" & vbLf &
                "CREATE PROCEDURE usp_UpdTest AS SELECT ID FROM tblUpdTest" & vbLf & "GO" & vbLf)
            Assert.DoesNotContain("Error for", log)
            ' After a run, the script entry under Versions holds the file name followed by '|'.
            Assert.Equal("sp01.sql|", TestRegistry.GetConfig("script", "Versions"))

            ' the same objects again: the table is left, the procedure is altered
            log = RunScript("sp02.sql",
                "CREATE TABLE tblUpdTest (ID int, Name nvarchar(50))" & vbLf & "GO" & vbLf &
                "CREATE PROCEDURE usp_UpdTest AS SELECT ID, Name FROM tblUpdTest" & vbLf & "GO" & vbLf)
            ' The second script repeats CREATE TABLE and CREATE PROCEDURE; the log must show
            ' reExecuting and no error.
            Assert.Contains("reExecuting", log)
            Assert.DoesNotContain("Error for", log)
            ' The procedure now also returns Name, which shows the second CREATE PROCEDURE
            ' replaced the first.
            Assert.Equal("a", db.Execute("EXEC usp_UpdTest").Rows(0)("Name"))
            Assert.Equal("sp02.sql|", TestRegistry.GetConfig("script", "Versions"))
        End Using
    End Sub

    <Fact>
    Public Sub Script_FailingBatch_IsLogged_AndLaterBatchesStillRun()
        Using db = SqlStandIn.Start()
            TestRegistry.SetConfig("ICSDBConnectionString", db.ConnectionString)
            Dim log As String = RunScript("sp03.sql",
                "INSERT INTO tblNoSuchTable (ID) VALUES (1)" & vbLf & "GO" & vbLf &
                "CREATE TABLE tblUpdTest3 (ID int)" & vbLf & "GO" & vbLf)
            Assert.Contains("Error for", log)
            ' The COUNT query succeeds with 0 only if the batch after the failing one created
            ' tblUpdTest3.
            Assert.Equal(0, db.Execute("SELECT COUNT(*) AS N FROM tblUpdTest3").Rows(0)("N"))
        End Using
    End Sub

    <Fact>
    Public Sub Script_ThatCannotBeRead_IsLogged()
        Directory.CreateDirectory(Path.Combine(AppDir, "log"))
        Dim log As String = Path.Combine(AppDir, "log", "SPLogs_" & Format(Date.Now, "MMdd") & ".txt")
        File.Delete(log)
        Using f As New Luncher.Updater
            ' No such file exists in AWSDownload; the failure is expected in the log, not as an
            ' exception.
            f.Parsefile("sp_missing.sql")
        End Using
        ' Two spaces between "for" and the file name.
        Assert.Contains("Error for  sp_missing.sql", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub Script_SplitsOnlyAtGoLines_AndRunsTheLastBatch()
        Using db = SqlStandIn.Start()
            TestRegistry.SetConfig("ICSDBConnectionString", db.ConnectionString)
            ' The last batch has no trailing GO, and 'cargo' contains "go", so a split inside a
            ' line would break the insert.
            Dim log As String = RunScript("sp04.sql",
                "CREATE TABLE tblUpdTest4 (ID int, Category nvarchar(20))" & vbLf & "GO" & vbLf &
                "INSERT INTO tblUpdTest4 (ID, Category) VALUES (1, 'cargo')")
            Assert.DoesNotContain("Error for", log)
            Assert.Equal("cargo", db.Execute("SELECT Category FROM tblUpdTest4").Rows(0)("Category"))
        End Using
    End Sub
End Class
