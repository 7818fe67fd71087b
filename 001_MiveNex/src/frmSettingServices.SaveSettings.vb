' Saves the settings form when OK is clicked. Most values go under one Config registry key through
' SetRegKey, the GSM modem settings go into a Config\GSM subkey written directly through
' RegistryKey, and the station's IP, port and communication route go to the database through
' DatabaseLayer. The handler is a series of separate Try blocks, so a failure in one group of
' settings does not stop later groups from being written; some failures show a message box, the
' IP/port database failure is logged, and the rest are ignored. Option Compare Text makes every
' string comparison here ignore case, including the Select Case labels and the COMMPriority
' checks.
Option Compare Text
Imports System.Net.Sockets
Imports System.Timers

Imports Microsoft.Win32
Partial Public Class frmSettingServices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the save in a fixed order: plain Config values first, then the GSM subkey, then
    ''' COMMPriority and serverIP. The serverIP step reads back GenericIP and RASIP as written
    ''' earlier in this same handler, so those values must be saved before it.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'my best bet to set is register 
        Try


            ' The trimmed password text is appended directly after the connection-string text,
            ' with nothing inserted between them.
            SetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString", txtICSDBConnectionString.Text & Trim(txtPass.Text))
            SetRegKey("Software\Lordabex\AWS\Config", "RTSENABLED", cmbRTS.SelectedItem)
            SetRegKey("Software\Lordabex\AWS\Config", "AUTOSETLOGGERCLOCK", cmbxAUTOSETLOGGERCLOCK.SelectedItem)

            ' CBool turns a selected item such as "True" or "False" into a Boolean. An item that
            ' cannot be converted throws and ends this first block, so every setting after it in
            ' the block is left unwritten.
            SetRegKey("Software\Lordabex\AWS\Config", "MainLoggingEnabled", CBool(cmbmMainnLoggingEnabled.SelectedItem))
            SetRegKey("Software\Lordabex\AWS\Config", "LoggingPath", cmbLoggingPath.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "LocalLogs", cmbLocalLog.Text)
            ' CByte limits Module_Count to 0 through 255. Text that is out of range or not numeric
            ' throws, which skips LogReadingEnabled and the serial and IP values after it.
            SetRegKey("Software\Lordabex\AWS\Config", "Module_Count", CByte(cmbmodulcount.Text))
            SetRegKey("Software\Lordabex\AWS\Config", "LogReadingEnabled", CBool(cmbLogReadingEnabled.SelectedItem))
            SetRegKey("Software\Lordabex\AWS\Config", "COMPort", cmbConnectUsing.SelectedItem)
            SetRegKey("Software\Lordabex\AWS\Config", "BaudRate", cmbBitPer.SelectedItem)
            SetRegKey("Software\Lordabex\AWS\Config", "DataBits", cmbDatabit.SelectedItem)
            SetRegKey("Software\Lordabex\AWS\Config", "GenericIP", txtip.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "RASIP", txtRASIP.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "SystemType", cmbsystemtype.SelectedItem)
        Catch ex As Exception
            MsgBox("SaveSetting:" & ex.Message)
        End Try
        Try
            ' A non-numeric port makes CInt throw before the stored procedure is called. That
            ' failure is only written to the log, and the registry values saved above stay as
            ' written.
            DatabaseLayer.usp_tblStations_Update_IPPort(stWmocode, txtip.Text, CInt(txtport.Text))
        Catch ex As Exception
            WriteLog("can not update ip and port in DB" & ex.Message)
        End Try
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH", txtMahsool.Text)
        Catch ex As Exception

        End Try
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs", cmbloggerlogs.SelectedItem)
        Catch ex As Exception

        End Try

        Try
            SetRegKey("Software\Lordabex\AWS\Config", "CreateReport", Trim(NumericUpDowntxtCreateReport.Text))
        Catch ex As Exception

        End Try

        Try
            Dim lngProtocolID As String = ""
            ' lngProtocolID is a String despite its prefix: each Case assigns a number that is
            ' converted to text, and CLng below turns it back. For example, "31 LAMBRECHT CPUII"
            ' gives "31", which is stored as the Long 31. If no label matches, the value stays ""
            ' and CLng throws, so ProtocolID is not written.
            Select Case cmbProtocolID.SelectedItem
                Case "1 Theodor Fredrich"
                    lngProtocolID = 1
                Case "11 Lordabex"
                    lngProtocolID = 11
                Case "111 Theodor Fredrich1022"
                    lngProtocolID = 111
                Case "2 Thies DL14"
                    lngProtocolID = 2
                Case "21 Thies DL16"
                    lngProtocolID = 21
                Case "3 LAMBRECHT"
                    lngProtocolID = 3
                Case "31 LAMBRECHT CPUII"
                    lngProtocolID = 31
                Case "32 TROPOS 100"
                    lngProtocolID = 32
                Case "4 Vaisala"
                    lngProtocolID = 4
                Case "5 Lufft"
                    lngProtocolID = 5
                Case "44 Vaisala DXS"
                    lngProtocolID = 44
                Case "6 Degrean Xaria"
                    lngProtocolID = 6
                Case "71 Buoy_DataWell"
                    lngProtocolID = 71
                Case "72 Buoy_AAnderAA"
                    lngProtocolID = 72
                Case "73 Buoy_oceanor"
                    lngProtocolID = 73
                Case "45 Vaisala WXT520"
                    lngProtocolID = 45
            End Select


            SetRegKey("Software\Lordabex\AWS\Config", "ProtocolID", CLng(lngProtocolID))
        Catch ex As Exception

        End Try

        Try
            SetRegKey("Software\Lordabex\AWS\Config", "HANDSHAKING", cmbHandshake.SelectedItem)
        Catch ex As Exception

        End Try


        ' Everything from here to the parity value shares one Try. An exception in any step, such
        ' as CLng on an interval with no matching item, skips all later writes in the block,
        ' including the FTP, vendor, logging and parity values. Only the online and report-sender
        ' intervals have their own inner Try.
        Try
            Dim lngMainTaskInterval As String
            ' Sender_MainTask_Interval is stored in milliseconds. For example, "Every 3 Minutes"
            ' becomes 180000 (3 × 60 × 1000).
            Select Case cmbxSenderInterval.SelectedItem
                Case "Every 5 Seconds"
                    lngMainTaskInterval = 5000
                Case "Every 10 Seconds"
                    lngMainTaskInterval = 10000
                Case "Every 20 Seconds"
                    lngMainTaskInterval = 20000
                Case "Every 30 Seconds"
                    lngMainTaskInterval = 30000
                Case "Every 1 Minute"
                    lngMainTaskInterval = 60000
                Case "Every 3 Minutes"
                    lngMainTaskInterval = 180000
                Case "Every 5 Minutes"
                    lngMainTaskInterval = 300000
                Case "Every 10 Minutes"
                    lngMainTaskInterval = 600000

            End Select
            SetRegKey("Software\Lordabex\AWS\Config", "Sender_MainTask_Interval", CLng(lngMainTaskInterval))


            Dim lngSynchDCSInterval As String

            ' The SynchDCSInterval items are already numbers as text, so the Select passes only
            ' the listed values through. Item "60" is stored as the Long 60.
            Select Case cmbSynchDCSInterval.SelectedItem
                Case "6"
                    lngSynchDCSInterval = "6"
                Case "18"
                    lngSynchDCSInterval = "18"
                Case "30"
                    lngSynchDCSInterval = "30"
                Case "60"
                    lngSynchDCSInterval = "60"
                Case "120"
                    lngSynchDCSInterval = "120"
                Case "180"
                    lngSynchDCSInterval = "180"
                Case "360"
                    lngSynchDCSInterval = "360"
            End Select
            SetRegKey("Software\Lordabex\AWS\Config", "SynchDCSInterval", CLng(lngSynchDCSInterval))

            Try
                Dim lngOnlineInterval As String
                ' OnlineSamplingInterval is stored in milliseconds, so "Every 2 Seconds" gives
                ' 2000. Its inner Try keeps a bad selection from stopping the alarm and FTP
                ' settings that follow.
                Select Case cmbOnlineSamplingInterval.SelectedItem
                    Case "Every 2 Seconds"
                        lngOnlineInterval = "2000"
                    Case "Every 3 Seconds"
                        lngOnlineInterval = "3000"
                    Case "Every 5 Seconds"
                        lngOnlineInterval = "5000"
                    Case "Every 10 Seconds"
                        lngOnlineInterval = 10000
                    Case "Every 30 Seconds"
                        lngOnlineInterval = "30000"
                    Case "Every 1 Minute"
                        lngOnlineInterval = "60000"
                End Select
                SetRegKey("Software\Lordabex\AWS\Config", "OnlineSamplingInterval", CLng(lngOnlineInterval))
            Catch ex As Exception

            End Try

            Try
                Dim lngReportSenderMainTaskInterval As String = ""
                ' Report_Sender_MainTask_Interval is the combo box itself, named like the registry
                ' value it fills. The selected text maps to milliseconds, for example "Every 5
                ' Seconds" to 5000.
                Select Case Report_Sender_MainTask_Interval.SelectedItem
                    Case "Every 1 Second"
                        lngReportSenderMainTaskInterval = "1000"
                    Case "Every 3 Seconds"
                        lngReportSenderMainTaskInterval = "3000"
                    Case "Every 5 Seconds"
                        lngReportSenderMainTaskInterval = "5000"
                    Case "Every 10 Seconds"
                        lngReportSenderMainTaskInterval = 10000
                    Case "Every 15 Seconds"
                        lngReportSenderMainTaskInterval = 15000
                    Case "Every 30 Seconds"
                        lngReportSenderMainTaskInterval = "30000"
                    Case "Every 15 Seconds"
                        lngReportSenderMainTaskInterval = "20000"
                    Case "Every 1 Minute"
                        lngReportSenderMainTaskInterval = "60000"
                End Select
                SetRegKey("Software\Lordabex\AWS\Config", "Report_Sender_MainTask_Interval", CLng(lngReportSenderMainTaskInterval))
            Catch ex As Exception

            End Try
            ' Both alarm intervals are passed to SetRegKey as millisecond strings rather than
            ' through CLng. For example, "Every 30 Minutes" becomes "1800000" (30 × 60 000).
            Dim lngAlarmInterval As String
            Select Case cmbAlarmIntervals.SelectedItem
                Case "Every 10 Minutes"
                    lngAlarmInterval = "600000"
                Case "Every 30 Minutes"
                    lngAlarmInterval = "1800000"
                Case "Every 60 Minutes"
                    lngAlarmInterval = "3600000"
            End Select
            SetRegKey("Software\Lordabex\AWS\Config", "AlarmIntervals", lngAlarmInterval)
            Dim strSensorAlarmsIntervals As String

            Select Case cmbSensorAlarmsIntervals.SelectedItem
                Case "Every 10 Minutes"
                    strSensorAlarmsIntervals = "600000"
                Case "Every 30 Minutes"
                    strSensorAlarmsIntervals = "1800000"
                Case "Every 60 Minutes"
                    strSensorAlarmsIntervals = "3600000"
            End Select
            SetRegKey("Software\Lordabex\AWS\Config", "SensorAlarmsIntervals", strSensorAlarmsIntervals)

            SetRegKey("Software\Lordabex\AWS\Config", "ftpAliasName", cmbftpAliasName.Text)

            ' Both pairs of boxes show the one account; a box left as loaded takes the other's edit.
            If txtUserFTP2.Text.Equals(GetRegKey("Software\Lordabex\AWS\Config", "ftpUser")) Then txtUserFTP2.Text = txtUserFTP.Text
            If txtPassword2.Text.Equals(GetRegKey("Software\Lordabex\AWS\Config", "ftpPassword")) Then txtPassword2.Text = txtPassword.Text
            ' ftpUser and ftpPassword are each written twice under the same names, so the second
            ' pair of boxes sets the final values. This is why the copy just above matters when
            ' only the first pair was edited.
            SetRegKey("Software\Lordabex\AWS\Config", "ftpUser", txtUserFTP.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "ftpPassword", txtPassword.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "ftpUser", txtUserFTP2.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "ftpPassword", txtPassword2.Text)

            SetRegKey("Software\Lordabex\AWS\Config", "Vendor", cmbVendor.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "SYNCH_DCS", CBool(cmbSYNCH_DCS.SelectedItem))

            SetRegKey("Software\Lordabex\AWS\Config", "SenderLoggingEnabled", CBool(cmbSenderLoggingEnabled.SelectedItem))
            SetRegKey("Software\Lordabex\AWS\Config", "ReportSenderLoggingEnabled", CBool(cmbReportSenderLoggingEnabled.SelectedItem))

            ' Parity is stored as a single lower-case letter, and Option Compare Text also matches
            ' "none" for "None". Any other item, or no selection, leaves the stored Parity
            ' unchanged.
            Select Case cmbParity.SelectedItem
                Case "None"
                    SetRegKey("Software\Lordabex\AWS\Config", "Parity", "n")
                Case "Mark"
                    SetRegKey("Software\Lordabex\AWS\Config", "Parity", "m")
                Case "Space"
                    SetRegKey("Software\Lordabex\AWS\Config", "Parity", "s")
                Case "Odd"
                    SetRegKey("Software\Lordabex\AWS\Config", "Parity", "o")
                Case "Even"
                    SetRegKey("Software\Lordabex\AWS\Config", "Parity", "e")
            End Select



        Catch ex As Exception
            MsgBox("SaveSetting:" & ex.Message)
        End Try

        Try
            ' ServerPort is stored as raw text even when the database update above failed on the
            ' same port text.
            SetRegKey("Software\Lordabex\AWS\Config", "ServerPort", txtport.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "cboDevices", cboDevices.SelectedItem)
        Catch ex As Exception

        End Try
        ' The catch below checks rk for Nothing because CreateSubKey can throw before rk is
        ' assigned.
        Dim rk As RegistryKey
        Dim strInstallLocation As String = ""
        Try
            ' CreateSubKey opens the GSM key if it exists and creates it otherwise. Writing under
            ' LocalMachine needs write access to that hive; a failure here shows an error message
            ' instead of the success message.
            rk = Registry.LocalMachine.CreateSubKey("Software\Lordabex\AWS\Config\GSM")
            rk.SetValue("Baudrate", cboRate.SelectedItem)
            rk.SetValue("DataBits", cboDataBits.SelectedItem)
            ' Baudrate and DataBits store the selected item, but Parity through DataEncode store
            ' the zero-based SelectedIndex. Reordering those combo lists therefore changes the
            ' meaning of values already saved, and -1 is stored when nothing is selected.
            rk.SetValue("Parity", cboParity.SelectedIndex)
            rk.SetValue("StopBits", cboStopBits.SelectedIndex)
            rk.SetValue("Handshaking", cboHandshaking.SelectedIndex)
            rk.SetValue("RTS", cboRTS.SelectedIndex)
            rk.SetValue("DTR", cboDTR.SelectedIndex)
            rk.SetValue("ServerNUM", txtNUM.Text)
            rk.SetValue("Port", cmbPort.SelectedItem)
            rk.SetValue("DataEncode", cmbdataEncode.SelectedIndex)
            rk.Close()
            ' This success message depends only on the GSM block; errors in earlier blocks may
            ' already have been shown or ignored.
            MsgBox("Operation Done successfully")
        Catch ex As Exception
            If rk IsNot Nothing Then rk.Close()
            MsgBox("SaveSetting:" & ex.Message)
        End Try
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "PhoneNum", txtfirstphonenum.Text)

        Catch ex As Exception

        End Try
        Try
            Dim COMMPriority As String = ""
            COMMPriority = "TCP/IP|DialUp|SMS"
            Try
                ' COMMPriority is set to the default order only when it reads back empty, so an
                ' order that is already stored is kept.
                If GetRegKey("Software\Lordabex\AWS\Config", "COMMPriority") = "" Then
                    SetRegKey("Software\Lordabex\AWS\Config", "COMMPriority", COMMPriority)
                End If
            Catch ex As Exception

            End Try

            Dim COMMPriority1 As String = ""
            Try
                Dim COMMPriorityTXT As String = GetRegKey("Software\Lordabex\AWS\Config", "COMMPriority")
                Dim Array1() As String = Split(COMMPriorityTXT, "|")

                ' Only the first entry of the pipe-separated list is used. With the default
                ' "TCP/IP|DialUp|SMS", COMMPriority1 becomes "TCP/IP". A value with no pipe, such
                ' as "SMS" alone, gives a one-element array, so COMMPriority1 stays empty and
                ' serverIP is not changed below.
                If Array1.Count <= 1 Then

                Else

                    COMMPriority1 = Array1(0).ToString
                End If

            Catch ex As Exception

            End Try


            ' serverIP follows the first-priority route. DialUp copies RASIP and TCP/IP copies
            ' GenericIP, both read back from the registry. SMS stores the fixed text
            ' 255.255.255.255.
            If (COMMPriority1 = ("DialUp")) Then
                SetRegKey("Software\Lordabex\AWS\Config", "serverIP", GetRegKey("Software\Lordabex\AWS\Config", "RASIP"))
            Else
                If (COMMPriority1 = ("TCP/IP")) Then
                    SetRegKey("Software\Lordabex\AWS\Config", "serverIP", GetRegKey("Software\Lordabex\AWS\Config", "GenericIP"))
                Else
                    If (COMMPriority1 = ("SMS")) Then
                        SetRegKey("Software\Lordabex\AWS\Config", "serverIP", "255.255.255.255")
                    End If
                End If
            End If

            Try
                ' The route name is sent to the database, and the form is closed here only if that
                ' call succeeds. Closing the form does not end the handler, so the restart check
                ' below still runs either way.
                Call DatabaseLayer.usp_tblStations_Update_communication_byName(COMMPriority1.ToString)
                Me.Close()
            Catch ex As Exception

            End Try

        Catch ex As Exception
            MsgBox("error in save comunication " & ex.Message)
        End Try
        ' The service restarts only after serverIP and the station's communication route are
        ' written.
        If chbxRestartService.Checked = True Then
            StopStartServise()

        End If
        ' This Close runs on every path. It is the one that closes the form when the database call
        ' above failed.
        Me.Close()

    End Sub

End Class
