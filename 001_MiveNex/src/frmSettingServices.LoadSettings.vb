' Fills the settings form when it loads, using values stored under one registry configuration key,
' the station table and the vendor list from DatabaseLayer, the machine's serial ports and its
' dial-up devices. Settings_Load works as a chain of independent Try blocks, so a failure stops
' only the block it happens in and falls back to a default selection. Stored millisecond counts
' and one-letter codes are turned into the combo box captions the user sees. The form also writes
' to the registry: it rebuilds ftpAliasName from the first station row before reading it back.
' Option Compare Text makes every = string comparison below case-insensitive, so "english", "N" or
' "none" match as well.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports <xmlns:ns="ReportSchema.xsd">
Imports ShamsiCalendar
Imports System.Net.NetworkInformation
Imports System.ServiceProcess

Partial Public Class frmSettingServices
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills every control from the saved configuration under Software\Lordabex\AWS\Config. Each
    ''' read sits in its own Try, so a missing or bad key affects only its own control. Order
    ''' matters: several later blocks overwrite values set earlier (ftp user, SynchDCSInterval,
    ''' vendor), and the last one wins.
    ''' </summary>
    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Any failure in the lookup leaves the form in whatever language the designer set,
            ' because the empty Catch skips both calls.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        ' The stored string is converted to Boolean, so it must read as True, False or a number.
        ' This check sits in its own Try. Nothing below re-enables these controls.
        Try
        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") Then
            GroupBox2.Enabled = False
            cmbmMainnLoggingEnabled.Enabled = False
            cmbSYNCH_DCS.Enabled = False
            cmbxAUTOSETLOGGERCLOCK.Enabled = False
            cmbLocalLog.Enabled = False
            cmbLogReadingEnabled.Enabled = False
            cmbOnlineSamplingInterval.Enabled = False
            NumericUpDowntxtCreateReport.Enabled = False
        End If
        Catch ex As Exception
        End Try
        Try
            ' The stored text is shown as it is, with no default when it is empty.
            txtMahsool.Text = GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH")
        Catch ex As Exception

        End Try

        Try
            Me.cmbxAUTOSETLOGGERCLOCK.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "AUTOSETLOGGERCLOCK")
            ' Assigning a value that is not in the list leaves the earlier selection unchanged; if
            ' there was none, SelectedItem is Nothing, which VB treats as equal to "", so index 1
            ' is chosen. The same "" test is used by every combo box below.
            If Me.cmbxAUTOSETLOGGERCLOCK.SelectedItem = "" Then Me.cmbxAUTOSETLOGGERCLOCK.SelectedIndex = 1
        Catch ex As Exception
            Me.cmbxAUTOSETLOGGERCLOCK.SelectedIndex = 1
        End Try

        Try
            ' Emptied first so that the GetStationInfo_Load call below refills the table from
            ' scratch rather than appending to rows from an earlier load.
            tblSensors_Main1.Rows.Clear()
        Catch ex As Exception
        End Try

        Try
            ' Both values share one Try, so if the port cannot be read the IP is skipped too.
            txtport.Text = GetRegKey("Software\Lordabex\AWS\Config", "ServerPort")
            txtip.Text = GetRegKey("Software\Lordabex\AWS\Config", "GenericIP")
        Catch ex As Exception

        End Try

        Try
            ' The stored text goes through the NumericUpDown's Text property, so no numeric
            ' default applies when it is empty.
            NumericUpDowntxtCreateReport.Text = GetRegKey("Software\Lordabex\AWS\Config", "CreateReport")
        Catch ex As Exception

        End Try

        'fill station info
        Try

            ' Every ftp step that follows reads Rows(0) of this table, so they depend on this call
            ' leaving at least one row with a WMOCode column.
            Call DatabaseLayer.GetStationInfo_Load(tblSensors_Main1, stWmocode)

        Catch ex As Exception
        End Try

        'handshaking
        Try
            Me.cmbHandshake.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "HANDSHAKING")
            ' "NONE" is chosen both for an empty result and, in the Catch, for a failed read.
            If Me.cmbHandshake.SelectedItem = "" Then Me.cmbHandshake.SelectedItem = "NONE"
        Catch ex As Exception
            Me.cmbHandshake.SelectedItem = "NONE"
        End Try

        'ftp server
        Try
            ' Overwrites the stored alias on every load. For example, WMOCode 123 stores
            ' "/Logs/123/". If the table has no rows, Rows(0) throws and the stored value stays as
            ' it was.
            SetRegKey("Software\Lordabex\AWS\Config", "ftpAliasName", "/Logs/" & tblSensors_Main1.Rows(0).Item("WMOCode").ToString & "/")
        Catch ex As Exception
        End Try
        Try
            ' Only a provisional value: the ftpUser reads below replace it whenever they succeed.
            txtUserFTP.Text = tblSensors_Main1.Rows(0).Item("WMOCode").ToString
        Catch ex As Exception

        End Try

        Try
            Me.cmbftpAliasName.Text = GetRegKey("Software\Lordabex\AWS\Config", "ftpAliasName")
            Me.txtUserFTP.Text = GetRegKey("Software\Lordabex\AWS\Config", "ftpUser")
        Catch ex As Exception
            txtUserFTP.Text = tblSensors_Main1.Rows(0).Item("WMOCode").ToString
            ' The message box appears when either registry read in this block throws, after the
            ' user name has been reset to the station code.
            MsgBox("اابتدا تمام پارامترها در در فرم مخصوص ایستگاه پرکنید")
        End Try

        'vendors
        Dim thisVendor As Integer
        Dim LastVendor As Integer
        Try
            ' GetVendors fills the two parallel arrays; only the name array is used to fill the
            ' list.
            DatabaseLayer.GetVendors(ArrayVendorTypeName, ArrayVendorTypecode)

            ' With no vendors this is -1, so the loop does not run. SelectedIndex = 0 then throws,
            ' and the catch selects "Lordabex".
            LastVendor = ArrayVendorTypeName.Count() - 1


            For thisVendor = 0 To LastVendor
                cmbVendor.Items.Add(ArrayVendorTypeName(thisVendor))
            Next
            cmbVendor.SelectedIndex = 0
        Catch ex As Exception
            ' Falls back to a fixed vendor caption, which is selected only if that caption is
            ' already one of the items.
            cmbVendor.SelectedItem = "Lordabex"

        End Try

        'Password & db conection string 
        Dim MySplit() As String
        Dim Data1 As String
        Dim DataConnection As String
        Try


            Dim Constr As String = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            Try
                ' The split ignores case because of CompareMethod.Text. For "Data Source=x;User
                ' ID=u;Password=p", MySplit(0) is "Data Source=x;User ID=u;" and MySplit(1) is
                ' "p", so the first text box shows the string up to and including "Password=" and
                ' the password box shows "p".
                MySplit = Split(Constr, "Password=", , CompareMethod.Text)
                ' With no "Password=" in the string, Split returns a single element and this index
                ' throws, so the inner Catch shows the whole string and an empty password.
                ' Anything after the password, such as further ";Key=value" pairs, stays in Data1.
                Data1 = MySplit(1)

                DataConnection = MySplit(0) + "Password="

                Me.txtICSDBConnectionString.Text = DataConnection
                Me.txtPass.Text = Data1
            Catch ex As Exception
                Me.txtICSDBConnectionString.Text = Constr
                Me.txtPass.Text = ""
            End Try


        Catch ex As Exception
            ' Only a failure of the registry read itself reaches this outer Catch; split errors
            ' are handled by the inner one.
            MsgBox("Password:" & ex.Message)
        End Try

        'com vars
        Try
            Me.cmbRTS.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "RTSENABLED")
            ' An empty or unmatched value selects index 1, while a failed read selects the "True"
            ' item instead.
            If Me.cmbRTS.SelectedItem = "" Then Me.cmbRTS.SelectedIndex = 1
        Catch ex As Exception
            Me.cmbRTS.SelectedItem = "True"
        End Try


        Try
            Me.cmbmMainnLoggingEnabled.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "MainLoggingEnabled")
            If Me.cmbmMainnLoggingEnabled.SelectedItem = "" Then Me.cmbmMainnLoggingEnabled.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbmMainnLoggingEnabled.SelectedIndex = 0
        End Try
        Try
            Me.cmbLoggingPath.Text = GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath")
            ' An empty value and a failed read both fall back to the same default folder.
            If Me.cmbLoggingPath.Text = "" Then Me.cmbLoggingPath.Text = "c:\Life-Log\"
        Catch ex As Exception
            Me.cmbLoggingPath.Text = "c:\Life-Log\"
        End Try
        Try
            ' No check for empty here, so an empty stored value leaves the box blank; the default
            ' folder is used only when the read throws.
            Me.cmbLocalLog.Text = GetRegKey("Software\Lordabex\AWS\Config", "LocalLogs")
        Catch ex As Exception
            Me.cmbLocalLog.Text = "D:\Logs\"
        End Try
        Try
            ' A failed read is reported to the user instead of being replaced by a default.
            Me.cmbmodulcount.Text = GetRegKey("Software\Lordabex\AWS\Config", "Module_Count")
        Catch ex As Exception
            MsgBox("Module_Count:" & ex.Message)
        End Try

        'logginng reading
        Try
            Me.cmbLogReadingEnabled.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "LogReadingEnabled")
            If Me.cmbLogReadingEnabled.SelectedItem = "" Then Me.cmbLogReadingEnabled.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbLogReadingEnabled.SelectedIndex = 0
        End Try

        'system type
        Try
            Me.cmbsystemtype.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "SystemType")
            If Me.cmbsystemtype.SelectedItem = "" Then Me.cmbsystemtype.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbsystemtype.SelectedIndex = 0
        End Try


        'serial interval
        Try
            ' The stored value is a millisecond count kept as text; for example "60000" becomes
            ' "Every 1 Minute". Any other count leaves the current selection, and the following ""
            ' test picks index 0 only if nothing is selected.
            Dim Connection_Main = GetRegKey("Software\Lordabex\AWS\Config", "Sender_MainTask_Interval")
            If Connection_Main = "5000" Then
                Me.cmbxSenderInterval.SelectedItem = "Every 5 Seconds"
            ElseIf Connection_Main = "10000" Then
                Me.cmbxSenderInterval.SelectedItem = "Every 10 Seconds"
            ElseIf Connection_Main = "20000" Then
                Me.cmbxSenderInterval.SelectedItem = "Every 20 Seconds"
            ElseIf Connection_Main = "30000" Then
                Me.cmbxSenderInterval.SelectedItem = "Every 30 Seconds"
            ElseIf Connection_Main = "60000" Then
                Me.cmbxSenderInterval.SelectedItem = "Every 1 Minute"
            ElseIf Connection_Main = "180000" Then
                Me.cmbxSenderInterval.SelectedItem = "Every 3 Minutes"
            ElseIf Connection_Main = "300000" Then
                Me.cmbxSenderInterval.SelectedItem = "Every 5 Minutes"
            ElseIf Connection_Main = "600000" Then
                Me.cmbxSenderInterval.SelectedItem = "Every 10 Minutes"
            End If
            If Me.cmbxSenderInterval.SelectedItem = "" Then Me.cmbxSenderInterval.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbxSenderInterval.SelectedItem = "Every 5 Seconds"
        End Try

        'synch dcs to logger interval
        Try
            ' Maps the stored count to the item with the same text. The later SynchDCSInterval
            ' block reads this key again, so its result is the one that remains.
            Dim SynchDCSInterval = GetRegKey("Software\Lordabex\AWS\Config", "SynchDCSInterval")
            If SynchDCSInterval = "6" Then
                Me.cmbSynchDCSInterval.SelectedItem = "6"
            ElseIf SynchDCSInterval = "18" Then
                Me.cmbSynchDCSInterval.SelectedItem = "18"
            ElseIf SynchDCSInterval = "30" Then
                Me.cmbSynchDCSInterval.SelectedItem = "30"
            ElseIf SynchDCSInterval = "60" Then
                Me.cmbSynchDCSInterval.SelectedItem = "60"
            ElseIf SynchDCSInterval = "120" Then
                Me.cmbSynchDCSInterval.SelectedItem = "120"
            ElseIf SynchDCSInterval = "180" Then
                Me.cmbSynchDCSInterval.SelectedItem = "180"
            ElseIf SynchDCSInterval = "360" Then
                Me.cmbSynchDCSInterval.SelectedItem = "360"
            End If
            If Me.cmbSynchDCSInterval.SelectedItem = "" Then Me.cmbSynchDCSInterval.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbSynchDCSInterval.SelectedItem = "6"
        End Try

        'online sampling interval
        Try
            ' Declared As Long, so an empty or non-numeric stored value throws while converting
            ' and the Catch selects "Every 2 Seconds" instead of reaching the "" test.
            Dim OnlineSamplingInterval As Long = GetRegKey("Software\Lordabex\AWS\Config", "OnlineSamplingInterval")
            If OnlineSamplingInterval = 2000 Then
                Me.cmbOnlineSamplingInterval.SelectedItem = "Every 2 Seconds"
            ElseIf OnlineSamplingInterval = 3000 Then
                Me.cmbOnlineSamplingInterval.SelectedItem = "Every 3 Seconds"
            ElseIf OnlineSamplingInterval = 5000 Then
                Me.cmbOnlineSamplingInterval.SelectedItem = "Every 5 Seconds"
            ElseIf OnlineSamplingInterval = 10000 Then
                Me.cmbOnlineSamplingInterval.SelectedItem = "Every 10 Seconds"
            ElseIf OnlineSamplingInterval = 30000 Then
                Me.cmbOnlineSamplingInterval.SelectedItem = "Every 30 Seconds"
            ElseIf OnlineSamplingInterval = 60000 Then
                Me.cmbOnlineSamplingInterval.SelectedItem = "Every 1 Minute"
            End If
            If Me.cmbOnlineSamplingInterval.SelectedItem = "" Then Me.cmbOnlineSamplingInterval.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbOnlineSamplingInterval.SelectedItem = "Every 2 Seconds"
        End Try

        Try
            ' Also converted to Long, so unreadable text goes to the Catch default "Every 3
            ' Seconds", not to index 0.
            Dim Report_Sender_MainTask_Interval As Long = GetRegKey("Software\Lordabex\AWS\Config", "Report_Sender_MainTask_Interval")
            If Report_Sender_MainTask_Interval = 1000 Then
                Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 1 Second"
            ElseIf Report_Sender_MainTask_Interval = 3000 Then
                Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 3 Seconds"
            ElseIf Report_Sender_MainTask_Interval = 5000 Then
                Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 5 Seconds"
            ElseIf Report_Sender_MainTask_Interval = 10000 Then
                Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 10 Seconds"
            ElseIf Report_Sender_MainTask_Interval = 15000 Then
                Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 15 Seconds"
            ElseIf Report_Sender_MainTask_Interval = 20000 Then
                Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 15 Seconds"
            ElseIf Report_Sender_MainTask_Interval = 30000 Then
                Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 30 Seconds"
            ElseIf Report_Sender_MainTask_Interval = 60000 Then
                Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 1 Minute"
            End If
            If Me.Report_Sender_MainTask_Interval.SelectedItem = "" Then Me.Report_Sender_MainTask_Interval.SelectedIndex = 0
        Catch ex As Exception
            Me.Report_Sender_MainTask_Interval.SelectedItem = "Every 3 Seconds"
        End Try

        'alarm notification interva
        Try
            ' Milliseconds again: 600000 is 10 minutes, 1800000 is 30 and 3600000 is 60.
            Dim AlarmIntervals = GetRegKey("Software\Lordabex\AWS\Config", "AlarmIntervals")
            If AlarmIntervals = "600000" Then
                Me.cmbAlarmIntervals.SelectedItem = "Every 10 Minutes"
            ElseIf AlarmIntervals = "1800000" Then
                Me.cmbAlarmIntervals.SelectedItem = "Every 30 Minutes"
            ElseIf AlarmIntervals = "3600000" Then
                Me.cmbAlarmIntervals.SelectedItem = "Every 60 Minutes"
            End If
            If Me.cmbAlarmIntervals.SelectedItem = "" Then Me.cmbAlarmIntervals.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbAlarmIntervals.SelectedItem = "Every 10 Minutes"
        End Try

        'sensor notification interva
        Try
            ' Uses the same three values and captions as the alarm interval block above.
            Dim SensorAlarmsIntervals = GetRegKey("Software\Lordabex\AWS\Config", "SensorAlarmsIntervals")
            If SensorAlarmsIntervals = "600000" Then
                Me.cmbSensorAlarmsIntervals.SelectedItem = "Every 10 Minutes"
            ElseIf SensorAlarmsIntervals = "1800000" Then
                Me.cmbSensorAlarmsIntervals.SelectedItem = "Every 30 Minutes"
            ElseIf SensorAlarmsIntervals = "3600000" Then
                Me.cmbSensorAlarmsIntervals.SelectedItem = "Every 60 Minutes"
            End If
            If Me.cmbSensorAlarmsIntervals.SelectedItem = "" Then Me.cmbSensorAlarmsIntervals.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbSensorAlarmsIntervals.SelectedItem = "Every 10 Minutes"
        End Try

        Dim i As Integer
        '    'serial port
        Try
            ' The list is rebuilt from the ports present now, so a stored COM port that no longer
            ' exists is not in it and leaves the box without a selection.
            Me.cmbConnectUsing.Items.Clear()
            For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                Me.cmbConnectUsing.Items.Add(My.Computer.Ports.SerialPortNames(i))
            Next
            Me.cmbConnectUsing.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "COMPort")
        Catch ex As Exception
            Me.cmbConnectUsing.SelectedIndex = 0
        End Try

        '    '----------------the other Variables
        'serial port
        Try
            ' Baud rate and data bits use the stored text as the item itself; the Catch defaults
            ' are "9600" and "8".
            Me.cmbBitPer.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "BaudRate")
            If Me.cmbBitPer.SelectedItem = "" Then Me.cmbBitPer.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbBitPer.SelectedItem = "9600"
        End Try
        Try
            Me.cmbDatabit.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "Databits")
            If Me.cmbDatabit.SelectedItem = "" Then Me.cmbDatabit.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbDatabit.SelectedItem = "8"
        End Try
        Try
            ' The stored parity is a single letter. Because of Option Compare Text, "E" and "e"
            ' both select "Even".
            Dim Parity = GetRegKey("Software\Lordabex\AWS\Config", "Parity")
            If Parity = "n" Then
                Me.cmbParity.SelectedItem = "None"
            ElseIf Parity = "m" Then
                Me.cmbParity.SelectedItem = "Mark"
            ElseIf Parity = "s" Then
                Me.cmbParity.SelectedItem = "Space"
            ElseIf Parity = "o" Then
                Me.cmbParity.SelectedItem = "Odd"
            ElseIf Parity = "e" Then
                Me.cmbParity.SelectedItem = "Even"
            End If
            If Me.cmbParity.SelectedItem = "" Then Me.cmbParity.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbParity.SelectedItem = "None"
        End Try

        Try
            Me.txtfirstphonenum.Text = GetRegKey("Software\Lordabex\AWS\Config", "PhoneNum")
        Catch ex As Exception
        End Try

        Try
            ' The stored value is compared with numbers, so VB converts it first. Text that cannot
            ' be converted throws and the Catch selects the first item. A number not listed leaves
            ' the selection unchanged, and no "" fallback follows.
            Dim ProtocolID = GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID")

            If ProtocolID = 1 Then
                Me.cmbProtocolID.SelectedItem = "1 Theodor Fredrich"
            ElseIf ProtocolID = 11 Then
                Me.cmbProtocolID.SelectedItem = "11 Lordabex"
            ElseIf ProtocolID = 111 Then
                Me.cmbProtocolID.SelectedItem = "111 Theodor Fredrich1022"
            ElseIf ProtocolID = 2 Then
                Me.cmbProtocolID.SelectedItem = "2 Thies DL14"
            ElseIf ProtocolID = 21 Then
                Me.cmbProtocolID.SelectedItem = "21 Thies DL16"
            ElseIf ProtocolID = 3 Then
                Me.cmbProtocolID.SelectedItem = "3 LAMBRECHT"
            ElseIf ProtocolID = 31 Then
                Me.cmbProtocolID.SelectedItem = "31 LAMBRECHT CPUII"
            ElseIf ProtocolID = 32 Then
                Me.cmbProtocolID.SelectedItem = "32 TROPOS 100"
            ElseIf ProtocolID = 4 Then
                Me.cmbProtocolID.SelectedItem = "4 Vaisala"
            ElseIf ProtocolID = 5 Then
                Me.cmbProtocolID.SelectedItem = "5 Lufft"
            ElseIf ProtocolID = 6 Then
                Me.cmbProtocolID.SelectedItem = "6 Degrean Xaria"

            ElseIf ProtocolID = 44 Then
                Me.cmbProtocolID.SelectedItem = "44 Vaisala DXS"
            ElseIf ProtocolID = 71 Then
                Me.cmbProtocolID.SelectedItem = "71 Buoy_DataWell"
            ElseIf ProtocolID = 72 Then
                Me.cmbProtocolID.SelectedItem = "72 Buoy_AAnderAA"
            ElseIf ProtocolID = 73 Then
                Me.cmbProtocolID.SelectedItem = "73 Buoy_oceanor"
            ElseIf ProtocolID = 45 Then
                Me.cmbProtocolID.SelectedItem = "45 Vaisala WXT520"
            End If
        Catch ex As Exception
            Me.cmbProtocolID.SelectedIndex = 0
        End Try


        Try
            ' Reads back the alias written near the top of the method, so the box shows the
            ' "/Logs/<code>/" form unless that earlier write failed.
            cmbftpAliasName.Text = GetRegKey("Software\Lordabex\AWS\Config", "ftpAliasName")
        Catch ex As Exception
            MsgBox("ftpAliasName:" & ex.Message)
        End Try
        Try
            ' This read repeats the earlier ftpUser read; here a failure is reported by a message
            ' box instead of resetting the field to the station code.
            txtUserFTP.Text = GetRegKey("Software\Lordabex\AWS\Config", "ftpUser")
        Catch ex As Exception
            MsgBox("ftpUser:" & ex.Message)
        End Try

        Try
            ' The second user box and the second password box below mirror the same keys as the
            ' first ones.
            txtUserFTP2.Text = GetRegKey("Software\Lordabex\AWS\Config", "ftpUser")
        Catch ex As Exception
            MsgBox("ftpUser2:" & ex.Message)
        End Try
        Try
            txtPassword.Text = GetRegKey("Software\Lordabex\AWS\Config", "ftpPassword")
        Catch ex As Exception
            MsgBox("ftpPassword:" & ex.Message)
        End Try
        Try
            txtPassword2.Text = GetRegKey("Software\Lordabex\AWS\Config", "ftpPassword")
        Catch ex As Exception
            MsgBox("ftpPassword2:" & ex.Message)
        End Try

        Try
            ' Replaces the selection made by the earlier interval mapping. Its Catch default is
            ' "18", not "6".
            Me.cmbSynchDCSInterval.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "SynchDCSInterval")
            If Me.cmbSynchDCSInterval.SelectedItem = "" Then Me.cmbSynchDCSInterval.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbSynchDCSInterval.SelectedItem = "18"
        End Try

        Try
            ' An empty or unmatched value selects the first item, and so does a failed read.
            Me.cmbSYNCH_DCS.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "SYNCH_DCS")
            If Me.cmbSYNCH_DCS.SelectedItem = "" Then Me.cmbSYNCH_DCS.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbSYNCH_DCS.SelectedIndex = 0
        End Try

        'other variable
        Try
            ' Setting Text replaces the index-0 vendor selection made after GetVendors whenever
            ' the key can be read.
            Me.cmbVendor.Text = GetRegKey("Software\Lordabex\AWS\Config", "Vendor")
        Catch ex As Exception

        End Try
        Try
            Me.cmbloggerlogs.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs")
            If Me.cmbloggerlogs.SelectedItem = "" Then Me.cmbloggerlogs.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbloggerlogs.SelectedIndex = 0
        End Try

        Try
            Me.cmbSenderLoggingEnabled.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "SenderLoggingEnabled")
            If Me.cmbSenderLoggingEnabled.SelectedItem = "" Then Me.cmbSenderLoggingEnabled.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbSenderLoggingEnabled.SelectedIndex = 0
        End Try

        Try
            Me.cmbReportSenderLoggingEnabled.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "ReportSenderLoggingEnabled")
            If Me.cmbReportSenderLoggingEnabled.SelectedItem = "" Then Me.cmbReportSenderLoggingEnabled.SelectedIndex = 0
        Catch ex As Exception
            Me.cmbReportSenderLoggingEnabled.SelectedIndex = 0
        End Try

        'cbo devices
        Try
            cboDevices.Items.Clear()
            ' Only devices of a dial-up type (modem, ISDN) are listed. The first is chosen, then replaced by
            ' the stored cboDevices value below if present.
            cboDevices.Items.AddRange( _
              (From dev In CLS_DUN.GetDevices Where dev.szDeviceType = "modem" OrElse dev.szDeviceType = "isdn" _
              Select dev.szDeviceName).ToArray)

            ' Selects the first device only when at least one exists, because setting index 0 on
            ' an empty list would throw.
            If cboDevices.Items.Count > 0 Then cboDevices.SelectedIndex = 0
        Catch
        End Try

        Try
            ' Its own Try, so a failed read keeps the first device chosen above.
            Me.cboDevices.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "cboDevices")
        Catch ex As Exception
        End Try

        '    'com vars
        Try
            Dim cboRateselecteditem As String = ""
            Dim cboParityselecteditem As String = ""
            Dim cboDataBitsselecteditem As String = ""
            Dim cboStopBitsselecteditem As String = ""

            ' All values come from the GetCOM_ helpers. Any one that fails skips every assignment
            ' after it in this block, including txtNUM.
            cboRateselecteditem = GetCOM_BaudRate()
            cboParityselecteditem = GetCOM_Parity()
            cboDataBitsselecteditem = GetCOM_DataBit()
            cboStopBitsselecteditem = GetCOM_StopBit()

            Me.cboRate.SelectedItem = cboRateselecteditem
            Me.cboDataBits.SelectedItem = cboDataBitsselecteditem
            ' Parity and stop bits are used as indexes, not as items, so the helper's text must
            ' convert to a whole number within the list's range or the assignment throws.
            Me.cboParity.SelectedIndex = cboParityselecteditem
            Me.cboStopBits.SelectedIndex = cboStopBitsselecteditem

            ' The handshake, RTS, DTR and encoding helpers also return list indexes; each is
            ' called with an empty argument where it takes one.
            Me.cboHandshaking.SelectedIndex = GetCOM_Handshake("")
            Me.cboRTS.SelectedIndex = GetCOM_RTSEnable("")
            Me.cboDTR.SelectedIndex = GetCOM_DTREnable("")
            Me.cmbdataEncode.SelectedIndex = GetCOM_DataEncode()


            Me.txtNUM.Text = GetServerNumber("")
        Catch ex As Exception

        End Try
        Dim porttype As String
        ' Outside any Try. Each serial port name is appended to cmbPort so that GetComport's value
        ' below can match one of them.
        For Counter As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            porttype = My.Computer.Ports.SerialPortNames(Counter)
            Dim number As Integer = Val(porttype.Replace("COM", ""))
            cmbPort.Items.Add(porttype)
        Next

        Try
            ' If the stored port is not among the listed names, the box keeps no selection.
            Me.cmbPort.SelectedItem = GetComport()
        Catch ex As Exception
        End Try

        Try
            ' The last read in the method; a failure leaves the box with its designer text.
            Me.txtRASIP.Text = GetRegKey("Software\Lordabex\AWS\Config", "RASIP")
        Catch ex As Exception

        End Try



    End Sub


End Class
