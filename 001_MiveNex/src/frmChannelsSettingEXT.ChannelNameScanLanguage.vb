' Reads sensor names from the external bus into the channel-name combo box, and sets the form's
' captions and grid headers from either English or Farsi resource sets. The scan handler stops the
' Windows service named "AWS Main Service Ext." if it is running, then configures the shared
' BUS_Interface serial port from values under the Ext config registry key. It opens the port
' unless the protocol ID is 6 or 71, calls Scan_BUS, lists every sensor of every data logger, and
' closes the port. Errors are caught inside this file: they are logged through WriteLog_ConfigExt
' with short prefixes, shown in message boxes, or ignored. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.ServiceProcess

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in fixed order: stop the service, apply the port settings, open and scan, fill the
    ''' list, close. Each stage has its own Try, so a failure in one stage does not stop the stages
    ''' after it.
    ''' </summary>
    Private Sub btnScanChannelName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanChannelName.Click
        ' The information box is modal, so nothing else runs until the user dismisses it. Its text
        ' is looked up by code "_0559" in the language named by the "language" registry value.
        MsgBox(GetMsgByCode_Lang("_0559", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)


        ' Any exception from finding or stopping the service is swallowed, so the scan still goes
        ' ahead. If the service still holds the port, the failure only shows up later as the
        ' "SPort.Open" message.
        Try
            ' When FindService returns Nothing, no service is stopped and execution moves straight
            ' to the port setup.
            Dim srv As ServiceController = FindService("AWS Main Service Ext.")
            If Not (srv Is Nothing) Then
                If srv.Status = ServiceProcess.ServiceControllerStatus.Running Then
                    srv.Stop()
                    ' Refresh only reloads the cached Status value. WaitForStatus blocks until the
                    ' service reaches Stopped, so the port is free before it is opened below.
                    srv.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
                    srv.Refresh()
                End If
            End If

        Catch ex As Exception
        End Try

        Try
            ' The registry values are assigned straight to typed port properties and rely on
            ' implicit conversion. A missing or non-numeric value throws and lands in the outer
            ' handler, which shows "1=" and skips the remaining settings. The open and scan below
            ' still run with whatever the port already held.
            BUS_Interface.SPort.PortName = GetRegKey("Software\Lordabex\AWS\Config\Ext", "COMPort")
            BUS_Interface.SPort.BaudRate = GetRegKey("Software\Lordabex\AWS\Config\Ext", "BaudRate")
            BUS_Interface.SPort.DataBits = GetRegKey("Software\Lordabex\AWS\Config\Ext", "Databits")
            Try
                ' A bad RTSENABLED value is only logged with "5=". The other settings continue to
                ' be applied.
                BUS_Interface.SPort.RtsEnable = GetRegKey("Software\Lordabex\AWS\Config\Ext", "RTSENABLED")
            Catch ex As Exception
                WriteLog_ConfigExt("5=" & ex.Message)
            End Try

            ' Matches single-letter parity codes, and case does not matter because of Option
            ' Compare Text, so "E" selects Even. Any other value, or an empty one, leaves Parity
            ' at its previous setting.
            Select Case GetRegKey("Software\Lordabex\AWS\Config\Ext", "Parity")
                Case "n"
                    BUS_Interface.SPort.Parity = Parity.None

                Case "m"
                    BUS_Interface.SPort.Parity = Parity.Mark

                Case "s"
                    BUS_Interface.SPort.Parity = Parity.Space

                Case "o"
                    BUS_Interface.SPort.Parity = Parity.Odd

                Case "e"
                    BUS_Interface.SPort.Parity = Parity.Even
            End Select
            ' Stored on BUS_Interface for Scan_BUS to use. The open decision below reads the
            ' registry value again rather than this field.
            BUS_Interface.ProtocolID = GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID")
            Try
                ' Module_Count comes from CA.GetConfigItem rather than GetRegKey. A failure here
                ' is logged with "3=" and does not stop the setup.
                BUS_Interface.Module_Count = CA.GetConfigItem("Software\Lordabex\AWS\Config\Ext", "Module_Count")
            Catch ex As Exception
                WriteLog_ConfigExt("3=" & ex.Message)
            End Try

            ' The string "1" converts to StopBits.One, so stop bits are always one and are never
            ' read from the registry.
            BUS_Interface.SPort.StopBits = "1"
            Try
                ' Logs the values as read again from the registry, not as applied to the port.
                ' After a failed assignment above, this line can show settings the port does not
                ' actually have. A logging failure is recorded with "2=".
                WriteLog_ConfigExt("COMPort:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "COMPort") & " BaudRate:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "BaudRate") & " Databits:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "Databits") & " Parity:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "Parity") & " ProtocolID:" & GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID") & "stWmocode:" & stWmocode)
            Catch ex As Exception
                WriteLog_ConfigExt("2=" & ex.Message)
            End Try
        Catch ex As Exception

            MsgBox("1=" & ex.Message)
        End Try
        Try

            ' For ProtocolID "6" or "71" the port is not opened here, but Scan_BUS is still
            ' called. Any other value opens it; for example "3" opens the port. The And operator
            ' evaluates both registry reads every time.
            If GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID") <> "6" And GetRegKey("Software\Lordabex\AWS\Config\Ext", "ProtocolID") <> "71" Then
                ' If Open throws, Scan_BUS is skipped because it sits inside the same Try. The
                ' error appears as "SPort.Open" followed by the exception message.
                BUS_Interface.SPort.Open()
            End If
            Try
                ' A scan failure is only shown to the user. The list below is still filled from
                ' whatever dataloggers currently holds.
                BUS_Interface.Scan_BUS()
            Catch ex As Exception
                MsgBox("BUS_Interface" & ex.Message)
            End Try
        Catch ex As Exception
            MsgBox("SPort.Open" & ex.Message)
        End Try


        Try
            ' Clears the old text and items first, so names from an earlier scan never remain,
            ' even when this scan finds nothing.
            cmbchannelName.Text = ""
            cmbchannelName.Items.Clear()
            With BUS_Interface
                If .dataloggers.Count > 0 Then
                    Try
                        ' Adds names logger by logger, then sensor by sensor, with no duplicate
                        ' check. For example, two loggers with 3 and 2 sensors give 5 items, and
                        ' item 0 is the first sensor of the first logger. An exception partway
                        ' keeps the items already added and is logged as "tblchannel1".
                        For i As Integer = 0 To .dataloggers.Count - 1
                            For j As Integer = 0 To .dataloggers.Item(i).Sensors.Count - 1
                                cmbchannelName.Items.Add(.dataloggers.Item(i).Sensors.Item(j).Sensor_Name)
                            Next
                        Next
                    Catch ex As Exception
                        WriteLog_ConfigExt("tblchannel1" & ex.Message)
                    End Try
                End If
            End With

            ' On an empty list this assignment throws ArgumentOutOfRangeException. It is caught
            ' and logged as "tblchannel", so the box is left with no selection.
            cmbchannelName.SelectedIndex = 0
        Catch ex As Exception
            WriteLog_ConfigExt("tblchannel" & ex.Message)
        End Try

        Try
            ' Close is attempted on every path, including protocols 6 and 71 where this handler
            ' never opened the port. Any exception from it is ignored.
            BUS_Interface.SPort.Close()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Sets each caption and grid header from the English resource class. Everything sits in one
    ''' Try, so the first failing lookup silently stops the method and leaves every later control in
    ''' its previous language.
    ''' </summary>
    Private Sub setToEnglish()
        Try

            btnReadFromConfig.Text = My.Resources.RsrcfrmChannelsSettingEng.btnReadFromConfig
            Me.Text = My.Resources.RsrcfrmChannelsSettingEng.text
            GroupBox2.Text = My.Resources.RsrcfrmChannelsSettingEng.GroupBox2
            GroupBox1.Text = My.Resources.RsrcfrmChannelsSettingEng.GroupBox1
            GroupBox3.Text = My.Resources.RsrcfrmChannelsSettingEng.GroupBox3
            btnScan.Text = My.Resources.RsrcfrmChannelsSettingEng.btnScan

            btnSensorUpdate.Text = My.Resources.RsrcfrmChannelsSettingEng.btnSensorUpdate
            btnSensorDel.Text = My.Resources.RsrcfrmChannelsSettingEng.btnSensorDel

            btnNext.Text = My.Resources.RsrcfrmChannelsSettingEng.btnNext
            btn.Text = My.Resources.RsrcfrmChannelsSettingEng.btn
            Label9.Text = My.Resources.RsrcfrmChannelsSettingEng.Label9
            chbxManualInpit.Text = My.Resources.RsrcfrmChannelsSettingEng.chbxManualInpit
            Label1.Text = My.Resources.RsrcfrmChannelsSettingEng.Label1
            Label3.Text = My.Resources.RsrcfrmChannelsSettingEng.Label3
            Label2.Text = My.Resources.RsrcfrmChannelsSettingEng.Label2
            Label4.Text = My.Resources.RsrcfrmChannelsSettingEng.Label4
            Label11.Text = My.Resources.RsrcfrmChannelsSettingEng.Label11
            Label7.Text = My.Resources.RsrcfrmChannelsSettingEng.Label7
            Label8.Text = My.Resources.RsrcfrmChannelsSettingEng.Label8
            btnRange.Text = My.Resources.RsrcfrmChannelsSettingEng.btnRange

            btnAddformula.Text = My.Resources.RsrcfrmChannelsSettingEng.btnAddformula
            btnIitielize.Text = My.Resources.RsrcfrmChannelsSettingEng.btnIitielize
            btnEvaluate.Text = My.Resources.RsrcfrmChannelsSettingEng.btnEvaluate
            btnAddVirtual.Text = My.Resources.RsrcfrmChannelsSettingEng.btnAddVirtual
            Button1.Text = My.Resources.RsrcfrmChannelsSettingEng.Button1
            btnCancel.Text = My.Resources.RsrcfrmChannelsSettingEng.btnCancel
            btnScanChannelName.Text = My.Resources.RsrcfrmChannelsSettingEng.btnScanChannelName


            'DGRDModules

            DGRDModules.Columns("LoggerModuleName").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.LoggerModuleName
            ' Columns are looked up by Name. A name that is not in the grid returns Nothing, and
            ' the resulting exception ends the method before the remaining headers are set.
            DGRDModules.Columns("LoggerModuleModel").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.LoggerModuleModel
            DGRDModules.Columns("HardwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.HardwareVersion
            DGRDModules.Columns("SoftwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SoftwareVersion
            DGRDModules.Columns("SerialNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SerialNumber
            DGRDModules.Columns("VendorName").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.VendorName
            DGRDModules.Columns("ChannelNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.ChannelNumber
            'DGRD


            DGRD.Columns("SenOwner").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenOwner
            DGRD.Columns("SenID").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenId
            DGRD.Columns("SenName").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenName
            DGRD.Columns("SenType").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenType
            DGRD.Columns("AliasName").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.AliasName
            DGRD.Columns("SenValue").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenValue
            DGRD.Columns("SenUnit").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.SenUnit
            DGRD.Columns("formula").HeaderText = My.Resources.RsrcfrmChannelsSettingEng.formula

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirrors setToEnglish control for control, in the same order, using the Farsi resource class.
    ''' A control added to the form needs a matching line in both methods, or it keeps whichever
    ''' language was applied last.
    ''' </summary>
    Private Sub setToFarsi()
        Try

            btnReadFromConfig.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnReadFromConfig
            Me.Text = My.Resources.RsrcfrmChannelsSettingFarsi.text
            GroupBox2.Text = My.Resources.RsrcfrmChannelsSettingFarsi.GroupBox2

            GroupBox1.Text = My.Resources.RsrcfrmChannelsSettingFarsi.GroupBox1
            GroupBox3.Text = My.Resources.RsrcfrmChannelsSettingFarsi.GroupBox3
            btnScan.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnScan

            btnSensorUpdate.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnSensorUpdate
            btnSensorDel.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnSensorDel
            btnNext.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnNext
            btn.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btn
            Label9.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label9
            chbxManualInpit.Text = My.Resources.RsrcfrmChannelsSettingFarsi.chbxManualInpit
            Label1.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label1
            Label3.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label3
            Label2.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label2
            Label4.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label4
            Label11.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label11
            Label7.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label7
            Label8.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Label8
            btnRange.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnRange

            btnAddformula.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnAddformula
            btnIitielize.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnIitielize
            btnEvaluate.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnEvaluate
            btnAddVirtual.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnAddVirtual
            Button1.Text = My.Resources.RsrcfrmChannelsSettingFarsi.Button1
            btnCancel.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnCancel
            btnScanChannelName.Text = My.Resources.RsrcfrmChannelsSettingFarsi.btnScanChannelName

            'DGRDModules

            DGRDModules.Columns("LoggerModuleName").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.LoggerModuleName
            ' The same Name-based lookup applies here: one missing column stops the method and
            ' leaves all the headers after it unchanged.
            DGRDModules.Columns("LoggerModuleModel").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.LoggerModuleModel
            DGRDModules.Columns("HardwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.HardwareVersion
            DGRDModules.Columns("SoftwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SoftwareVersion
            DGRDModules.Columns("SerialNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SerialNumber
            DGRDModules.Columns("VendorName").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.VendorName
            DGRDModules.Columns("ChannelNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.ChannelNumber
            'DGRD

            DGRD.Columns("SenOwner").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenOwner
            DGRD.Columns("SenID").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenId
            DGRD.Columns("SenName").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenName
            DGRD.Columns("SenType").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenType
            DGRD.Columns("AliasName").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.AliasName
            DGRD.Columns("SenValue").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenValue
            DGRD.Columns("SenUnit").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.SenUnit
            DGRD.Columns("formula").HeaderText = My.Resources.RsrcfrmChannelsSettingFarsi.formula

        Catch ex As Exception

        End Try
    End Sub

End Class
