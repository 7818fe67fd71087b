' Gives the test that creates it one station's database rows and registry settings. It then points
' the service module's shared database layer at this database and runs OnStart and the start-up
' tick, in that order, so the service begins from this state. Sensor and Sample add data
' afterwards; Sample dates its rows from the moment the run was built. Reports reads back what a
' job stored, and Invoke reaches the service's non-public members by name.
Imports System.Reflection

''' <summary>
''' One run of the report service against the SQL Server stand-in: a station with sensors in the
''' database, the registry values the service reads, and the service started through its own
''' OnStart and start-up tick. Dispose stops the service (OnStop) and the stand-in.
''' </summary>
Friend Class ServiceRun
    Implements IDisposable

    ''' <summary>
    ''' The SQL below hard-codes 40754, so this constant and those statements must be changed
    ''' together.
    ''' </summary>
    Public Const WMOCode As String = "40754"
    Public ReadOnly Db As SqlStandIn
    ''' <summary>
    ''' Sample times are offset from this fixed moment rather than from Now, so minutes-ago values
    ''' stay consistent throughout the test.
    ''' </summary>
    Public ReadOnly Started As Date = Date.Now
    ''' <summary>
    ''' The service object is created before the constructor writes the registry values below.
    ''' </summary>
    Public ReadOnly Service As New AWS_StandardReportService
    ''' <summary>
    ''' A new folder name for each run, ending in a directory separator.
    ''' </summary>
    Public ReadOnly LogFolder As String = Path.Combine(Path.GetTempPath(), "srs" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar

    Public Sub New()
        Db = SqlStandIn.Start()
        TestRegistry.SetConfig("ICSDBConnectionString", Db.ConnectionString)
        TestRegistry.SetConfig("WMOCode", WMOCode)
        TestRegistry.SetConfig("LoggingPath", LogFolder)
        TestRegistry.SetConfig("ServerIcaocode", "OIII")
        TestRegistry.SetConfig("StandardReportLoggingEnable", "False")
        TestRegistry.SetConfig("rbSonati", "False")
        TestRegistry.SetConfig("ZCZC", "7")
        ' One character per slot: eight for the synoptic hours and twenty-four for the METAR
        ' hours. Every slot is switched on.
        TestRegistry.SetConfig("chbxSynopAutomatic", "11111111")
        TestRegistry.SetConfig("chbxMetarAutomatic", New String("1"c, 24))
        TestRegistry.SetConfig("chbxMetarHalfAutomatic", New String("1"c, 24))
        For Each flag As String In {"chbxBufferSynopAutomatic", "chbxBufferMetarAutomatic", "chbxBufferMetarHalfAutomatic", "chbxBufferClimateAutomatic", "chbxBufferBuoyAutomatic"}
            TestRegistry.SetConfig(flag, "True")
        Next
        Db.Execute("INSERT INTO tblStationType (StationTypeName) VALUES ('Automatic')")
        Db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID) VALUES (40754, 'OIII', 'TEHRAN', '51.19', '35.41', 1191, 1)")
        Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName) VALUES (1, 40754, 'Main')")
        ' Clearing the table frees sensor type IDs 1 to 4 for the explicit inserts that follow.
        Db.Execute("DELETE FROM tblSensorTypes")
        Db.Execute("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName) VALUES (1, 'Temperature')")
        Db.Execute("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName) VALUES (2, 'Humidity')")
        Db.Execute("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName) VALUES (3, 'Pressure')")
        Db.Execute("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName) VALUES (4, 'Wind')")
        ' Sensor IDs 1 to 5 are the IDs tests pass to Sample, and these latest values feed the
        ' figures they expect.
        Sensor(1, 1, "Air Temperature", 21.5)
        Sensor(2, 2, "rel. Humidity", 40)
        Sensor(3, 3, "Air Pressure", 881.2)
        Sensor(4, 4, "Wind Direction", 230)
        Sensor(5, 4, "Wind Speed", 5)
        ' Limits are written for the current month only, each one bracketing the value given
        ' above.
        For Each m In {New Object() {"Air Temperature", -40, 50}, New Object() {"rel. Humidity", 1, 100}, New Object() {"Air Pressure", 700, 1100}, New Object() {"Wind Direction", 0, 360}, New Object() {"Wind speed", 0, 60}, New Object() {"Dewpoint", -50, 40}}
            Db.Execute(String.Format("INSERT INTO tblMonthlySensorMinMax (WMOCode, SensorAliasName, MonthNum, MonthlySensorMin, MonthlySensorMax) VALUES (40754, '{0}', {1}, {2}, {3})", m(0), Now.Month, m(1), m(2)))
        Next
        ' Service module state starts from this database, as after a fresh start of the program.
        Dim mduMain As Type = GetType(AWS_StandardReportService).Assembly.GetType("WindowsService1.mduMain")
        ' The field is shared, so runs that overlap in one process would overwrite each other's
        ' database layer.
        mduMain.GetField("DatabaseLayer").SetValue(Nothing, New clsDataBase(Db.ConnectionString))
        Invoke("OnStart", New Object() {New String() {}})
        ' The start-up tick is invoked directly instead of waiting for its timer.
        Invoke("tmrstartOperation_Tick", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>A sensor of the station with its latest value, updated now.</summary>
    Public Sub Sensor(ByVal id As Integer, ByVal type As Integer, ByVal aliasName As String, ByVal value As Double)
        ' The invariant culture keeps 21.5 from being written as "21,5"; GETDATE() marks the value
        ' as freshly updated.
        Db.Execute(String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) VALUES ({0}, 1, {1}, 'CH{0}', '{2}', {3}, GETDATE())", id, type, aliasName, value))
    End Sub

    ''' <summary>A stored value of sensor id, minutesAgo before now, in tblFRC and tblSamplings.</summary>
    Public Sub Sample(ByVal id As Integer, ByVal minutesAgo As Integer, ByVal value As Double)
        For Each t As String In {"tblFRC (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, FRCDateTime)", "tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, SampleDateTime)"}
            ' Both tables get the same value and timestamp.
            Db.Execute(String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO {0} VALUES (40754, {1}, {2}, '{3:yyyy-MM-dd HH:mm:ss}')", t, id, value, Started.AddMinutes(-minutesAgo)))
        Next
    End Sub

    Public Function Reports(ByVal type As String) As DataTable
        ' An unknown type returns an empty table, and the Rows(0) calls in tests then throw.
        Return Db.Execute("SELECT ReportID, dt, ReportTypeName, ReportContent, BufrContent FROM tblReports WHERE ReportTypeName = '" & type & "'")
    End Function

    Public Function Invoke(ByVal name As String, ByVal ParamArray args() As Object) As Object
        ' Lookup is by name alone, public or not; a missing name leaves GetMethod returning
        ' Nothing.
        Return GetType(AWS_StandardReportService).GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Service, args)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Finally disposes the database even when OnStop throws.
        Try
            Invoke("OnStop")
        Finally
            Db.Dispose()
        End Try
    End Sub
End Class
