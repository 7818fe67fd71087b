''' <summary>
''' One database stand-in and one registry for every test here: the station 40754, Farsi, a
''' logging folder of its own. Set before any type of the program is touched, since the
''' program's modules read the registry when they are first used.
''' </summary>
Public Class Station
    Implements IDisposable

    Public ReadOnly Db As SqlStandIn
    Public ReadOnly Dir As String

    Public Sub New()
        Dir = Path.Combine(Path.GetTempPath(), "mivenex-live-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Db = SqlStandIn.Start()
        SetConfig("ICSDBConnectionString", Db.ConnectionString)
        SetConfig("WMOCode", "40754")
        SetConfig("language", "فارسی")
        SetConfig("LoggingPath", Dir & "/")
        SetConfig("ConnectionTimeOver", "6")
        SetConfig("EXEName", "")
        Db.Execute("INSERT INTO tblStationType (StationTypeName) VALUES ('Synoptic')")
        Db.Execute("INSERT INTO tblTypesOfCommunication (TypeOfCommunicationName) VALUES ('LAN')")
        Db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID, FK_TypeOfCommunicationID) " &
                   "VALUES (40754, 'OIII', 'Test', '51.31', '35.68', 1190.8, 1, 1)")
        Db.Execute("DELETE FROM tblSensorTypes")
        Db.Execute("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName, MeasurementUnit) VALUES (1, 'Air Temperature', 'C'), (2, 'relative humidity', '%'), (3, 'Air Pressure', 'hPa'), (4, 'Virtual', '-'), (5, 'wind speed', 'm/s'), (6, 'wind direction', 'deg'), (7, 'rain', 'mm'), (8, 'Temperature', 'C'), (9, 'NA', '-')")
        SetField("mdlConfig", "stWmocode", 40754L)
    End Sub

    ''' <summary>A fresh sensor list: one module, each entry "alias|type id|value|minutes old".</summary>
    Public Sub Sensors(ParamArray entries() As String)
        Db.Execute("DELETE FROM tblJoinSensorType_LoggerModule")
        Db.Execute("DELETE FROM tblLoggerModules")
        Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, ChannelNumber) VALUES (1, 40754, 'M1', " & entries.Length & ")")
        For i As Integer = 0 To entries.Length - 1
            Dim p() As String = entries(i).Split("|"c)
            Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) VALUES (" &
                       (i + 1) & ", 1, " & p(1) & ", 'CH" & (i + 1) & "', '" & p(0) & "', " & p(2) & ", DATEADD(minute, -" & p(3) & ", GETDATE()))")
        Next
    End Sub

    ''' <summary>The folder the program runs from (its ICONS, Gauge(Last), msg folders).</summary>
    Public ReadOnly Property ExeDir() As String
        Get
            Return Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
        Try
            Directory.Delete(Dir, True)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>The program's modules are Friend: their fields are reached by name.</summary>
    Public Shared Function ProgramType(ByVal name As String) As Type
        Return GetType(frmMain).Assembly.GetType("MiveNex." & name, True)
    End Function

    Public Shared Sub SetField(ByVal typeName As String, ByVal field As String, ByVal value As Object)
        ProgramType(typeName).GetField(field, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, value)
    End Sub

    Public Shared Function GetField(ByVal target As Object, ByVal field As String) As Object
        Dim t As Type = If(TypeOf target Is String, ProgramType(CStr(target)), target.GetType)
        Dim f = t.GetField(field, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance)
        Return f.GetValue(If(TypeOf target Is String, Nothing, target))
    End Function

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

    ''' <summary>A control or field of a form (designer members are Friend), by name.</summary>
    Public Shared Function Part(ByVal target As Object, ByVal name As String) As Object
        Dim flags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim p = target.GetType.GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(target, Nothing)
        Return target.GetType.GetField(name, flags).GetValue(target)
    End Function

    ''' <summary>
    ''' Disposes a window's System.Timers: a tick still running can then not start its timer again, so
    ''' no gauge refresh of this window writes logs while later tests run.
    ''' </summary>
    Public Shared Sub StopTimers(ByVal window As Form)
        For Each f In window.GetType.GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(Timers.Timer))
            CType(f.GetValue(window), Timers.Timer).Dispose()
        Next
    End Sub

    ''' <summary>A form's default instance (My.Forms), the one the program's own code opens and fills.</summary>
    Public Shared Function DefaultForm(ByVal name As String) As Form
        Dim flags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim forms As Object = ProgramType("My.MyProject").GetProperty("Forms", flags Or Reflection.BindingFlags.Static).GetValue(Nothing, Nothing)
        Return CType(forms.GetType.GetProperty(name, flags Or Reflection.BindingFlags.Instance).GetValue(forms, Nothing), Form)
    End Function

    ''' <summary>The program's own message text of a code, in Farsi.</summary>
    Public Shared Function Msg(ByVal code As String) As String
        Return CStr(Invoke("mdlMSGBox", "GetMsgByCode_Lang", code, "فارسی"))
    End Function

    ''' <summary>Everything the program logged so far.</summary>
    Public Function Logs(ByVal pattern As String) As String
        Dim sb As New Text.StringBuilder
        For Each f As String In Directory.GetFiles(Dir, pattern, SearchOption.AllDirectories)
            sb.Append(File.ReadAllText(f))
        Next
        Return sb.ToString
    End Function
End Class

<CollectionDefinition("Live")>
Public Class LiveCollection
    Implements ICollectionFixture(Of Station)
End Class
