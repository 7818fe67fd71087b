' Holds process-wide state: station fields, one shared reference per form, a registry path and a
' config-access object. It also has helpers to find a Windows service and to read or write values
' under HKEY_LOCAL_MACHINE. A System.Timers.Timer drives alarm queuing: at minute 50 its Elapsed
' handler loads alarm definition IDs into a module table and queues one alarm row per ID through
' DatabaseLayer.
Option Compare Text
Option Explicit On
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Timers

Module mdlConfig
    Public stName As String
    Public stWmocode As Long
    Public stChannelNum As Integer
    Public stIKoCode As String
    Public stLattittude As String
    Public stProvince As String
    Public stLongtude As String
    Public stHeight As Double
    Public stType As String
    Public stTypeOfCommunicationName As String
    Public tick_count As Long = 0
    Private ISComplete As Boolean = False
    Public frmReportMonthlyptr As frmReportMonthly
    Public frmDateTimeptr As frmDateTime
    Public frmReportSesorsptr As frmReportSesors
    Public frmReportBySensorNameptr As frmReportBySensorName
    Public frmYearlyReportptr As frmYearlyReport
    Public frmPressuretemperatureReportptr As frmPressuretemperatureReport
    Public frmChannelsSettingptr As frmChannelsSetting
    Public frmSentSynMetptr As frmSentSynMet
    Public frmReportBySensorNameCHARTptr As frmReportBySensorNameCHART
    ''' <summary>
    ''' MDLfunc reads the synop form's cloud controls through this reference, so it must point at a
    ''' live form before any cloud function there runs.
    ''' </summary>
    Public frmSynopptr As frmSynop
    Public frmSimpleEditorptr As frmSimpleEditor
    Public MetarFrmptr As MetarFrm
    Public frmBuoyptr As frmBuoy
    Public frmMinmaxptr As frmMaxMin
    Public frmClimatptr As frmClimat


    Public Const regAdd = "Software\Lordabex\AWS\Config"

    Public WithEvents tmrAlarmSynMet As New System.Timers.Timer
    Dim tblSensors_Main_Alarm As New DataTable

    ''' <summary>
    ''' Scans the installed services in order and returns the first whose ServiceName equals the
    ''' argument. Option Compare Text makes the match case-insensitive, and Nothing comes back when
    ''' none matches.
    ''' </summary>
    Public Function FindService(ByVal servicename As String) As ServiceController
        Dim service As ServiceController
        Dim services() As ServiceController
        services = ServiceController.GetServices
        Dim i As Integer
        For i = 0 To services.Length - 1
            service = services(i)


            If service.ServiceName = servicename Then
                Return service

            End If
        Next
        Return Nothing


    End Function


    ''' <summary>
    ''' CreateSubKey opens the key or creates it when absent. Any failure, such as lacking rights to
    ''' write under HKEY_LOCAL_MACHINE, is swallowed, so callers get no sign that the write did not
    ''' happen.
    ''' </summary>
    Public Sub SetRegKey(ByVal KeyAddress As String, ByVal DataName As String, ByVal Value As Object)
        Try
            Dim MyKey As RegistryKey, subKey As RegistryKey
            MyKey = Registry.LocalMachine
            subKey = MyKey.CreateSubKey(KeyAddress)
            subKey.SetValue(DataName, Value)
            subKey.Close()
            MyKey.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the stored value, or an empty string when the value is missing. A missing key makes
    ''' OpenSubKey return Nothing, so GetValue throws, and the catch also yields an empty string.
    ''' </summary>
    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String)
        Dim MyKey As RegistryKey, subKey As RegistryKey
        Try
            MyKey = Registry.LocalMachine
            subKey = MyKey.OpenSubKey(KeyAddress, False)
            GetRegKey = subKey.GetValue(DataName)
            If GetRegKey Is Nothing Then GetRegKey = ""
            subKey.Close()
            MyKey.Close()
        Catch ex As Exception
            GetRegKey = ""
        End Try
    End Function


    Private Sub tmrAlarmSynMet_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAlarmSynMet.Elapsed
        ' Stops further Elapsed events while the database work runs. Each branch catches its own
        ' errors, so the re-enable at the end is reached even when queuing fails.
        tmrAlarmSynMet.Enabled = False
        ' Eight times three hours apart take the synop branch, and any other time at minute 50
        ' takes the metar branch. For example, 14:50 queues only synop alarms and 15:50 only metar
        ' alarms.
        If Format(Date.Now, "HH:mm") = "23:50" Or Format(Date.Now, "HH:mm") = "02:50" Or Format(Date.Now, "HH:mm") = "05:50" Or Format(Date.Now, "HH:mm") = "08:50" Or _
        Format(Date.Now, "HH:mm") = "11:50" Or Format(Date.Now, "HH:mm") = "14:50" Or Format(Date.Now, "HH:mm") = "17:50" Or Format(Date.Now, "HH:mm") = "20:50" Then

            Try
                WriteLog("زمان ارسال سینوپ فرارسیده است")

                ' Refills the shared table with the rows for the named alarm, then queues one
                ' entry per row with its AlarmDefinationID, the sound file path and the current
                ' time.
                DatabaseLayer.Get_AlarmDifinationID_4tblQueue(tblSensors_Main_Alarm, "SynopAlarm")
                For x = 0 To tblSensors_Main_Alarm.Rows.Count - 1
                    DatabaseLayer.tblAlarmQueue_Insert(CLng(tblSensors_Main_Alarm.Rows(x)("AlarmDefinationID")), 0, "msg\synop.wav", Date.Now, 0)
                Next

            Catch ex As Exception
                WriteLog("Synop" & ex.Message)
            End Try
        Else
            Try

                If Date.Now.Minute = 50 Then
                    WriteLog("زمان ارسال متار فرارسیده است")
                    DatabaseLayer.Get_AlarmDifinationID_4tblQueue(tblSensors_Main_Alarm, "MetarAlarm")
                    WriteLog("count" & tblSensors_Main_Alarm.Rows.Count)
                    For x = 0 To tblSensors_Main_Alarm.Rows.Count - 1
                        WriteLog("AlarmDefinationID" & CLng(tblSensors_Main_Alarm.Rows(x)("AlarmDefinationID")))
                        DatabaseLayer.tblAlarmQueue_Insert(CLng(tblSensors_Main_Alarm.Rows(x)("AlarmDefinationID")), 0, "msg\metar.wav", Date.Now, 0)

                    Next
                End If

            Catch ex As Exception
                WriteLog("metar" & ex.Message)
            End Try
        End If
        tmrAlarmSynMet.Enabled = True
    End Sub
    Public CA As New clsConfigAccess

End Module
