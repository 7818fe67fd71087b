''' <summary>
''' Shows a GSM modem's serial-port and server-number settings for editing and saves them to the
''' registry. On load, the saved values are read through the GetCOM_* and related helpers into the
''' combo boxes and text box, and the list of serial ports on the machine is filled in. Apply writes
''' each selection back under one LocalMachine key, in the same forms that load reads back.
''' </summary>
Public Class frmSMSConfig
    Private Sub frmSMSConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim sBaudRate As String = ""
            Dim sParity As String = ""
            Dim sDataBit As String = ""
            Dim sStopBit As String = ""
            sBaudRate = GetCOM_BaudRate()
            sParity = GetCOM_Parity()
            sDataBit = GetCOM_DataBit()
            sStopBit = GetCOM_StopBit()

            Me.cboRate.SelectedItem = sBaudRate
            Me.cboDataBits.SelectedItem = sDataBit
            ' Parity and stop bits are stored as list positions, so the stored string goes back
            ' through CInt and is selected by index, not by text. If any step in this Try throws,
            ' the controls after it keep their defaults and the error is discarded.
            Me.cboParity.SelectedIndex = CInt(sParity)
            Me.cboStopBits.SelectedIndex = CInt(sStopBit)
            Me.cboHandshaking.SelectedIndex = GetCOM_Handshake("")
            Me.cboRTS.SelectedIndex = GetCOM_RTSEnable("")
            Me.cboDTR.SelectedIndex = GetCOM_DTREnable("")
            Me.cmbdataEncode.SelectedIndex = GetCOM_DataEncode()
            Me.txtNUM.Text = GetServerNumber("")
        Catch ex As Exception

        End Try


        ' The saved port can only be selected once the port names are in the list, because
        ' SelectedItem matches only an item the list already holds.
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            Dim Com As String = My.Computer.Ports.SerialPortNames.Item(i)
            cmbPort.Items.Add(Com)
        Next
        Try
            cmbPort.SelectedItem = GetComport()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes without writing anything, so any unapplied changes are lost.
        Me.Close()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        Dim str As String = ""
        Dim localReg As Microsoft.Win32.RegistryKey = Nothing
        Try
            ' CreateSubKey opens the key if it exists and creates it otherwise.
            localReg = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Lordabex\AWS\Config\GSM")
            localReg.SetValue("Baudrate", Me.cboRate.SelectedItem)
            localReg.SetValue("DataBits", Me.cboDataBits.SelectedItem)
            localReg.SetValue("Parity", Me.cboParity.SelectedIndex)
            localReg.SetValue("StopBits", Me.cboStopBits.SelectedIndex)
            localReg.SetValue("Handshaking", Me.cboHandshaking.SelectedIndex)
            localReg.SetValue("RTS", Me.cboRTS.SelectedIndex)
            localReg.SetValue("DTR", Me.cboDTR.SelectedIndex)
            localReg.SetValue("ServerNUM", Me.txtNUM.Text)
            localReg.SetValue("Port", Me.cmbPort.SelectedItem)
            localReg.SetValue("DataEncode", Me.cmbdataEncode.SelectedIndex)
            localReg.Close()
            MsgBox("Operation Done successfully")

        Catch ex As ArgumentNullException
            ' SetValue rejects a Nothing value, for example a combo box with no selection, and
            ' this is reported as missing input. Values written before it stay in the registry.
            MsgBox("Fill all Items ")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Releases the key when a SetValue throws partway through.
            If localReg IsNot Nothing Then localReg.Close()
        End Try
    End Sub

    Private Sub cboStopBits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStopBits.SelectedIndexChanged

    End Sub
End Class
