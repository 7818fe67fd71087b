''' <summary>
''' One database stand-in and one registry for every test here (set before any type of the program
''' is touched): station 40754 with five sensors, three samples on 2026-11-01 and one the day after,
''' and the daily values of 2026-11-01, 2026-11-02 and 2026-12-01.
''' </summary>
Public Class Station
    Implements IDisposable

    Public ReadOnly Db As SqlStandIn

    Public Sub New()
        Db = SqlStandIn.Start()
        SetConfig("ICSDBConnectionString", Db.ConnectionString)
        SetConfig("WMOCode", "40754")
        SetConfig("language", "فارسی")
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mivenex-stat-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        SetConfig("LoggingPath", dir & "/")
        Db.Execute("DELETE FROM tblSensorTypes")
        Db.Execute("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName, MeasurementUnit) VALUES (1, 'Air Temperature', 'C'), (2, 'relative humidity', '%'), (5, 'wind speed', 'm/s'), (6, 'wind direction', 'deg'), (7, 'rain', 'mm'), (8, 'VIRTUAL', '-')")
        Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, ChannelNumber) VALUES (1, 40754, 'M1', 6)")
        Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName) VALUES " &
                   "(1, 1, 1, 'CH1', 'Air Temperature'), (2, 1, 2, 'CH2', 'rel. humidity'), (3, 1, 5, 'CH3', 'Wind Speed'), (4, 1, 6, 'CH4', 'Wind Direction'), (5, 1, 7, 'CH5', 'Rain'), (6, 1, 8, 'CH6', 'Dew Point')")
        Sample("2026-11-01 10:00:00", 10.5, 60, 3.4, 90, 0.2, 1.5)
        Sample("2026-11-01 10:10:00", 12.34, 55, 5.0, 237, 0.4, 2.5)
        Sample("2026-11-01 10:20:00", 8.0, 70, 4.1, 100, 0.1, 3.5)
        Sample("2026-11-02 10:00:00", 30, 20, 9, 180, 5, 4.5)
        Db.Execute("INSERT INTO tblDaily (WMOCode, DateTimeMilady, AirTemperatureMin, AirTemperatureMax, AirTemperatureAvg, HumidityMin, HumidityMax, HumidityAvg, RainSum, WSMax, WDMax, Evaporation, SunShine, " &
                   "Humidity03, Humidity09, Humidity15, SurfaceTempMin, SurfaceTempMax, Temperature03, Temperature09, Temperature15, QFF03, QFF09, QFF15, AirPressure03, AirPressure09, AirPressure15) VALUES " &
                   "(40754, '2026-11-01', 5, 15.26, 10, 40, 80, 60, 1.25, 7, 237, 2.5, 6.3, 70, 50, 45, 2, 20, 6, 9, 14, 1015.24, 1016, 1014, 880.4, 881.6, 879), " &
                   "(40754, '2026-11-02', 3, 17, 11, 30, 90, 62, 2.5, 12, 180, 3.5, 7.1, 75, 55, 40, 1, 22, 4, 8, 16, 1013, 1012.5, 1011, 878, 879.4, 877.6), " &
                   "(40754, '2026-12-01', -2, 9, 4, 50, 95, 75, 10, 20, 45, 1, 3, 90, 80, 70, -5, 10, 0, 2, 8, 1020, 1021, 1019, 885, 886, 884)")
        SetField("stWmocode", 40754L)
        SetField("stName", "Tehran")
        SetField("stProvince", "Tehran")
    End Sub

    Private Sub Sample(ByVal at As String, ByVal t As Double, ByVal rh As Double, ByVal ws As Double, ByVal wd As Double, ByVal rain As Double, ByVal dew As Double)
        Dim v() As Double = {t, rh, ws, wd, rain, dew}
        For i As Integer = 0 To v.Length - 1
            Db.Execute("INSERT INTO tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, SampleDateTime) VALUES (40754, " & (i + 1) & ", " &
                       v(i).ToString(Globalization.CultureInfo.InvariantCulture) & ", '" & at & "')")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    ''' <summary>A field of the program's module mdlConfig (its station globals), as the main window sets them.</summary>
    Public Shared Sub SetField(ByVal field As String, ByVal value As Object)
        GetType(frmDateTime).Assembly.GetType("MiveNex.mdlConfig", True).GetField(field).SetValue(Nothing, value)
    End Sub
End Class

<CollectionDefinition("statistics")>
Public Class StatisticsCollection
    Implements ICollectionFixture(Of Station)
End Class

''' <summary>Drives a report form as a user would: its controls, its own handlers, the Excel it fills.</summary>
Public Module UI
    Public Function Ctl(Of T)(ByVal f As Object, ByVal name As String) As T
        Dim fi As FieldInfo = f.GetType().GetField("_" & name, BindingFlags.Instance Or BindingFlags.NonPublic)
        If fi IsNot Nothing Then Return CType(fi.GetValue(f), T)
        Return CType(f.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(f), T)
    End Function

    ''' <summary>Calls a form's own event handler by name.</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String)
        Dim m As MethodInfo = target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            m.Invoke(target, New Object() {target, EventArgs.Empty})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
        Application.DoEvents()
    End Sub

    Public Function Open(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' What the last Excel the code started holds: line r is row r of its first sheet (cells
    ''' tab-separated, as the stand-in saves them), then its charts as SaveAs writes them.
    ''' </summary>
    Public Function Excel() As String()
        Dim app = Microsoft.Office.Interop.Excel.Application.Instances.Last()
        Dim f As String = Path.GetTempFileName()
        app.Workbooks(1).SaveAs(f)
        Dim a As Object(,) = CType(CType(app.Workbooks(1).Worksheets(1), Microsoft.Office.Interop.Excel._Worksheet).Range("A1", "Z60").Value, Object(,))
        Dim lines As New List(Of String) From {"[Sheet1]"}
        For r As Integer = 1 To 60
            Dim cells As New List(Of String)
            For c As Integer = 1 To 26
                cells.Add(If(a(r, c) Is Nothing, "", Convert.ToString(a(r, c), Globalization.CultureInfo.InvariantCulture)))
            Next
            lines.Add(String.Join(vbTab, cells).TrimEnd(CChar(vbTab)))
        Next
        lines.AddRange(File.ReadAllLines(f).SkipWhile(Function(l) Not l.StartsWith("[Chart")))
        Return lines.ToArray()
    End Function

    ''' <summary>The cells of one sheet row (row 1 is the line after "[Sheet1]").</summary>
    Public Function Row(ByVal lines() As String, ByVal r As Integer) As String()
        Return lines(r).Split(CChar(vbTab))
    End Function

    Public Function Msg(ByVal code As String) As String
        Dim t As Type = GetType(frmDateTime).Assembly.GetType("MiveNex.mdlMSGBox")
        Return CStr(t.GetMethod("GetMsgByCode_Lang").Invoke(Nothing, New Object() {code, "فارسی"}))
    End Function

    ''' <summary>The day and time as the form's pickers hold them.</summary>
    Public Sub Range(ByVal f As Form, ByVal from As Date, ByVal [to] As Date)
        Ctl(Of DateTimePicker)(f, "DateTimePicker1").Value = from
        Ctl(Of DateTimePicker)(f, "DateTimePicker2").Value = [to]
    End Sub
End Module
