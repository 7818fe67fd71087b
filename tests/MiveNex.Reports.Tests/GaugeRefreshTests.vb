''' <summary>
''' The report forms while frmMain is open as the program shows it: its gauge timer refreshes forty
''' gauges on a thread of its own, and each report is generated and saved during such a refresh.
''' </summary>
<Collection("Reports")>
Public Class GaugeRefreshTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    ''' <summary>Pumps messages until the gauge timer is on again (enabled) or its handler runs, which turns
    ''' it off while it refreshes.</summary>
    Private Shared Sub WaitForTimer(ByVal main As frmMain, ByVal enabled As Boolean)
        Do Until CType(Station.Part(main, "tmrUpdateValue"), Timers.Timer).Enabled = enabled
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Opens a report form from the main window, fills it, and once a refresh runs generates and
    ''' saves it through its own buttons.</summary>
    Private Shared Sub Save(ByVal main As frmMain, ByVal menu As String, ByVal pointer As String, ByVal generate As String, ByVal save As String, ByVal ParamArray fields() As String)
        Dim body = Sub(f As Form)
                       Station.SetText(f, fields)
                       WaitForTimer(main, False)
                       Station.Click(f, generate)
                       Station.Click(f, save)
                   End Sub
        If {"frmClimatptr", "frmBuoyptr"}.Contains(pointer) Then
            Station.Modal(Sub() Station.Invoke(main, menu, Nothing, EventArgs.Empty), pointer, body)
        Else
            Station.OnForm(main, menu, pointer, body)
        End If
    End Sub

    <Fact>
    Public Sub EveryReportIsSavedWhileTheGaugesRefresh()
        S.Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, ChannelNumber) VALUES (1, 40754, 'M1', 40)")
        For i As Integer = 1 To 40
            S.Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) VALUES (" & i & ", 1, 1, 'CH" & i & "', 'T" & i & "', 20, GETDATE())")
        Next
        For Each kv As String() In {({"ID", "OIBB"}), ({"BoyeA1bw", "23"}), ({"BoyeNum", "5"}), ({"Mogheyat", "1"}), ({"Lat", "27.30.00"}), ({"Long", "52.36.00"}), ({"WSUnit", "1"})}
            SetConfig(kv(0), kv(1))
        Next
        Dim failure As Exception = Nothing
        ' The program's window thread: a freeze leaves it stuck, and the test reports it.
        Dim ui As New Threading.Thread(
            Sub()
                Try
                    Using catcher As New MsgBoxCatcher, main As New frmMain
                        main.Show()
                        Try
                            Save(main, "tsMetar_Click", "MetarFrmptr", "btnReport", "Button7", "txtWindDirection", "270", "txtWindSpeed_mps", "5", "txtHVisibility", "8000", "txtAirTemp", "15.2", "txtDewPoint", "5.0", "txtQNH", "1015")
                            Save(main, "tsSynop_Click", "frmSynopptr", "btnSynop", "btnSendSyn", "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0", "txtAirPressure", "885.3", "txtQFF", "1015.2")
                            Save(main, "mnuSubClimat_Click", "frmClimatptr", "Button1", "Button2", "cmbMonth", "11", "txtAvgPressure", "885.3", "txtAvgTemp", "12.4", "txtSumRain", "35")
                            Save(main, "mnuSubBouy_Click", "frmBuoyptr", "Button1", "Button2", "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtAirPressure", "1010.3")
                            Save(main, "mnuSubMaxMin_Click", "frmMinmaxptr", "btnSynop", "btnSendSyn", "txttempmax", "31.6", "txttempmin", "-4.5")
                        Finally
                            WaitForTimer(main, True)
                            CType(Station.Part(main, "tmrUpdateValue"), Timers.Timer).Enabled = False
                            CType(Station.ProgramType("mdlConfig").GetProperty("tmrAlarmSynMet").GetValue(Nothing), Timers.Timer).Enabled = False
                        End Try
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub) With {.IsBackground = True}
        Try
            ui.Start()
            Assert.True(ui.Join(TimeSpan.FromMinutes(3)), "The program froze; saved before: " & String.Join(", ", {"METAR", "SYNOP", "CLIMAT", "BOUY", "MINMAX"}.Where(Function(t) S.Report(t) IsNot Nothing)))
            If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
            For Each type As String In {"METAR", "SYNOP", "CLIMAT", "BOUY", "MINMAX"}
                Assert.True(S.Report(type) IsNot Nothing, type & " not saved. " & S.Logs())
            Next
        Finally
            S.Db.Execute("DELETE FROM tblJoinSensorType_LoggerModule")
            S.Db.Execute("DELETE FROM tblLoggerModules")
        End Try
    End Sub
End Class
