''' <summary>
''' One database stand-in for every test here: the services build their database layer once, from
''' the registry, the first time it is used.
''' </summary>
Public Class DatabaseFixture
    Implements IDisposable

    Public ReadOnly Db As SqlStandIn
    ''' <summary>
    ''' Each fixture gets its own folder under the temp path, named by a fresh GUID, so the log
    ''' files of separate runs do not mix.
    ''' </summary>
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "icsdb_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Work)
        Db = SqlStandIn.Start()
        TestRegistry.SetConfig("ICSDBConnectionString", Db.ConnectionString)
        TestRegistry.SetConfig("LoggingPath", Work & "/")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub
End Class

''' <summary>
''' Stations, users and reports stored and read back through the services' own database layers:
''' 002's (the station and user screens of 001 run on it) and 006's (the report service).
''' </summary>
Public Class DatabaseTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' xUnit's IClassFixture gives every test of this class the same fixture, so rows written by
    ''' one test stay in the database for the tests that run after it.
    ''' </summary>
    Private ReadOnly f As DatabaseFixture
    Private ReadOnly DialUpDb As Global.AWS_DialUp_Service.clsDataBase
    Private ReadOnly ReportDb As Global.WindowsService1.clsDataBase

    Public Sub New(ByVal fixture As DatabaseFixture)
        f = fixture
        DialUpDb = New Global.AWS_DialUp_Service.clsDataBase(f.Db.ConnectionString)
        ReportDb = New Global.WindowsService1.clsDataBase(f.Db.ConnectionString)
    End Sub

    Private Sub InsertStation(ByVal WMOCode As Long, ByVal Name As String)
        Dim t As New DataTable
        ' Columns added by name alone are string columns, so every value in the row below is
        ' stored in the DataTable as text.
        For Each c As String In {"WMOCODE", "IKAOCode", "StationName", "GPSLongitude", "Password", "GPSLatitude", "GPSHeight", "Address", "PhoneNo", "CellPhone", "IP", "Port", "AdminName", "AdminPhone", "DataFolderAddress", "XCoordination", "YCoordination", "FK_RegionID", "FK_TypeOfCommunicationID", "IssendingMetaData", "IsSendingStandardReports", "IsFirstConfigChanged", "Comment", "PicAdd", "FK_StationTypeID", "active"}
            t.Columns.Add(c)
        Next
        ' The 26 values go to the 26 columns above in order: for example, "51.31" is GPSLongitude,
        ' "35.68" is GPSLatitude and 1190.8 is GPSHeight.
        t.Rows.Add(WMOCode, "OIII", Name, "51.31", "pw", "35.68", 1190.8, "Mehrabad", "021", "0912", "127.0.0.1", 5000, "admin", "021", "/data", 0, 0, 1, 1, False, True, False, "", "", 1, True)
        DialUpDb.InSertInToTblStation(t)
    End Sub

    <Fact>
    Public Sub StationIsStoredAndReadBack()
        InsertStation(40754, "Tehran")
        Dim t As DataTable = Nothing
        ' The station is written through the dial-up layer and read back through the report layer;
        ' t starts as Nothing, and the test relies on the call to fill it.
        ReportDb.tblStations_SelectRowByWMOCode(t, "40754")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("Tehran", t.Rows(0)("StationName"))
        Assert.Equal("OIII", t.Rows(0)("IKAOCode"))
        ' GPSHeight went in as text, and CDbl turns whatever comes back into a Double before the
        ' compare, so the check holds whether the column returns text or a number.
        Assert.Equal(1190.8, CDbl(t.Rows(0)("GPSHeight")))
    End Sub

    <Fact>
    Public Sub StationStoredWithoutANameIsFoundByItsCode()
        ' The station import (frmInsertProvince) skips a code this finds, so it is not stored twice.
        InsertStation(40790, "")
        Assert.True(DialUpDb.IsExistStationWMOCODE("40790"))
    End Sub

    <Fact>
    Public Sub UserIsStoredAndLogsIn()
        Dim g As New DataTable
        g.Columns.Add("GroupName") : g.Columns.Add("GroupWelcomeMessage") : g.Columns.Add("GroupRights")
        g.Rows.Add("Observers", "Welcome", 2)
        ' The new group's ID becomes the user's FK_GroupID below, which is how the login row can
        ' carry the group name checked later.
        Dim groupID As Long = DialUpDb.usp_tblGroupInsert(g)
        Assert.True(groupID > 0)
        Dim u As New DataTable
        For Each c As String In {"Username", "UserPassword", "UserEmail", "UserMobile", "UserTel", "UserIP", "Userport", "FK_GroupID"}
            u.Columns.Add(c)
        Next
        u.Rows.Add("reza", "secret", "reza@example.org", "0912", "021", "127.0.0.1", "7000", groupID)
        Assert.True(DialUpDb.InsertIntotblUser(u, "40754") > 0)

        Dim t As DataTable = Nothing
        Assert.Equal(0, CInt(DialUpDb.usp_tbluser_Select4Login(t, "reza", "secret")))
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("reza", t.Rows(0)("Username"))
        Assert.Equal("Observers", t.Rows(0)("GroupName"))
        ' The same t is passed again, so this call must replace the earlier one-row table for the
        ' count of 0 to hold.
        DialUpDb.usp_tbluser_Select4Login(t, "reza", "wrong")
        Assert.Equal(0, t.Rows.Count)
    End Sub

    <Fact>
    Public Sub ReportIsStoredAndReadBack()
        InsertStation(40766, "Kermanshah")
        ' A new report gives 0 here; the duplicate test below shows that a repeat of the same
        ' report gives 3.
        Assert.Equal(0L, ReportDb.tblReports_Insert("40766", "202401051200", "SYNOP", 1, "AAXX 05121 40766 32970", New Date(2024, 1, 5, 12, 0, 0), True, False, "System", True, "NO Error"))
        Dim t As DataTable = Nothing
        DialUpDb.usp_tblReports_Select_TOP_1(t)
        Assert.Equal("AAXX 05121 40766 32970", t.Rows(0)("ReportContents"))
        Assert.Equal("SYNOP", t.Rows(0)("ReportTypeName"))
        ' The ID carries the hour where the synop editor reads it (characters 16 and 17).
        Assert.Equal("12", Mid(t.Rows(0)("ReportID").ToString(), 16, 2))
    End Sub

    <Fact>
    Public Sub SecondInsertOfTheSameReportIsADuplicate()
        Assert.Equal(0L, ReportDb.tblReports_Insert("40767", "202401061800", "METAR", 1, "METAR OIIE 061800Z", Now, True, False, "System", True, "NO Error"))
        ' Apart from Now being read a second time, this call passes exactly the values of the one
        ' before, so it names the same report.
        Assert.Equal(3L, ReportDb.tblReports_Insert("40767", "202401061800", "METAR", 1, "METAR OIIE 061800Z", Now, True, False, "System", True, "NO Error"))
        ' The BUFR copy of the same report has an ID of its own.
        Assert.Equal(0L, ReportDb.tblReports_Insert_Bufr("40767", "202401061800", "METAR_BUFR", 1, New Byte() {66, 85, 70, 82}, Now, True, False, "System", True, "NO Error"))
        ' The count of exactly 2 holds only while no other test stores a report for station 40767.
        Assert.Equal(2, f.Db.Execute("SELECT ReportID FROM tblReports WHERE WMOCode = 40767").Rows.Count)
    End Sub

    <Fact>
    Public Sub ManualSensorValueKeepsItsDateUnderAThaiCulture()
        f.Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, SensorAliasName) VALUES (9101, 1, 'Snow Depth')")
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' th-TH uses the Thai Buddhist calendar, whose year numbers are 543 higher than the
        ' Gregorian ones, so a date written as text under it and read back as Gregorian would move
        ' by 543 years.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("th-TH")
        Try
            DialUpDb.tblJoinSensorType_LoggerModule_Update_Sonati("Snow Depth", New Date(2024, 1, 5, 12, 0, 0), 12.5)
        Finally
            ' The Finally block restores the culture even when the update throws, so tests that
            ' run later keep the original culture.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Dim t As DataTable = f.Db.Execute("SELECT SensorValue, LastValueUpdatedDateTime FROM tblJoinSensorType_LoggerModule WHERE JoinSensorType_LoggerModuleID = 9101")
        Assert.Equal(12.5, CDbl(t.Rows(0)("SensorValue")))
        ' The stored date must equal the Gregorian date that was passed in, with no shift in year.
        Assert.Equal(New Date(2024, 1, 5, 12, 0, 0), CDate(t.Rows(0)("LastValueUpdatedDateTime")))
    End Sub

    <Fact>
    Public Sub ReportServiceLogsEveryErrorOnOnePooledConnection()
        ' The report service logs each error to tblLogs; with a pool of one connection every log
        ' row needs the one before it to have given its connection back.
        Dim field As Reflection.FieldInfo = GetType(Global.WindowsService1.clsDataBase).Assembly.GetType("WindowsService1.mduMain").GetField("DatabaseLayer")
        Dim layer As Object = field.GetValue(Nothing)
        Dim pooled As String = f.Db.ConnectionString.Replace("Pooling=false", "Max Pool Size=1").Replace("Connect Timeout=10", "Connect Timeout=3")
        field.SetValue(Nothing, New Global.WindowsService1.clsDataBase(pooled))
        TestRegistry.SetConfig("StandardReportLoggingEnable", "True")
        Try
            For i As Integer = 1 To 3
                ' The three calls differ in the last digit of the time and in the description, so
                ' three separate rows are expected.
                ReportDb.usp_tblLogs_Insert("40768", "AWS_StandardReportService", "AWS_StandardReportService_DB", "2024/01/07 10:00:0" & i, "Error_Log", "pool test " & i)
            Next
        Finally
            TestRegistry.SetConfig("StandardReportLoggingEnable", "False")
            field.SetValue(Nothing, layer)
            ' Clearing the pools closes the single connection pooled under the changed string, so
            ' it is not left open after the test.
            SqlClient.SqlConnection.ClearAllPools()
        End Try
        ' Three rows mean each insert got the one connection; if an earlier insert had kept it,
        ' the next would have waited for the pool until the 3 second timeout.
        Assert.Equal(3, f.Db.Execute("SELECT Description FROM tblLogs WHERE WMOCode = '40768'").Rows.Count)
    End Sub
End Class
