' Resets every control on the settings form to fixed default values when the defaults button is
' clicked, then writes one flag to the registry. Text boxes and combo box text are assigned
' directly. Most list selections sit in their own Try with an empty Catch, so a list that cannot
' take the index leaves only that control unchanged. No value here is saved anywhere except the
' final registry flag.
Partial Public Class frmSettingServices
    Inherits System.Windows.Forms.Form

    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaults.Click


        txtICSDBConnectionString.Text = "Data Source=.;Initial Catalog=ICSDB;User ID=sa;Password="
        txtPass.Text = "admin11"
        ' CStr turns the integer into the string that the control's Text property takes.
        NumericUpDowntxtCreateReport.Text = CStr(50)
        Try
            cmbmMainnLoggingEnabled.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbxSenderInterval.SelectedIndex = 0
        Catch ex As Exception

        End Try
        ' These two lists share one Try, so if the first assignment throws, the second is skipped
        ' and keeps its current selection.
        Try
            cmbLogReadingEnabled.SelectedIndex = 0
            cmbxAUTOSETLOGGERCLOCK.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbConnectUsing.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbSensorAlarmsIntervals.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbAlarmIntervals.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbsystemtype.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbSynchDCSInterval.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbSYNCH_DCS.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try

            ' Index 5 needs at least six items in the list. With fewer, the error is swallowed and
            ' the previous selection stays.
            cmbloggerlogs.SelectedIndex = 5
        Catch ex As Exception

        End Try


        Try
            cmbVendor.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbRTS.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbSenderLoggingEnabled.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbReportSenderLoggingEnabled.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            cmbOnlineSamplingInterval.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try

            Report_Sender_MainTask_Interval.SelectedIndex = 0
        Catch ex As Exception

        End Try

        ' In this block only cboDevices sets an index. If any line throws, every assignment after
        ' it in the block is skipped.
        Try
            cmbLoggingPath.Text = "c:\Life-Log\"
            cmbLocalLog.Text = "D:\Logs\"
            cmbmodulcount.Text = "1"
            cmbParity.Text = "None"
            cmbDatabit.Text = "8"
            cmbBitPer.Text = "9600"
            txtport.Text = "5000"
            txtMahsool.Text = "c:\"
            cmbftpAliasName.Text = "/Logs/"
            txtUserFTP.Text = "40708"
            txtPassword.Text = "1234"
            txtUserFTP2.Text = "40708"
            txtPassword2.Text = "1234"
            cboDevices.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            ' This is matched against the list's items rather than assigned as free text like the
            ' combos above.
            cmbHandshake.SelectedItem = "NONE"
        Catch ex As Exception

        End Try
        ' This runs after all defaults are assigned and stores True under the given key and value
        ' name.
        SetRegKey("Software\Lordabex\AWS\Config", "AWSPatch001-ChangeID", True)

    End Sub


End Class
