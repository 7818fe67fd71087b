' Shuts the main form down and blinks the last-updated label. Closing releases the database
' connection, disables the settings and station menus, clears the stored username, closes the
' start and language forms and ends the process. Each timer tick flips the label and logs the
' change.
Imports System.ServiceProcess
Imports System.Threading
Imports System.Data.SqlClient
Imports MiveNex.mdlConfig
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DatabaseLayer.Connection_Close()
        tsLoggerConfiguration.Enabled = False
        mnuSubtsLoggerConfiguration.Enabled = False
        mnuSubtsLoggerConfiguration.Enabled = False
        tsmnuServiceSettings.Enabled = False
        mnuSubStation.Enabled = False
        mnuSubeditStation.Enabled = False
        mnuSubAddStation.Enabled = False
        mnuSubUsers.Enabled = False

        Try
            ' If clearing the stored username fails, the message shown is looked up by code in the
            ' language read from the same registry key.
            SetRegKey("Software\Lordabex\AWS\Config", "Username", "")
            tssUsername.Text = ""
        Catch ex As Exception
            MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0179", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information, Nothing)
        End Try

        frmStart.Close()
        frmLanguage.Close()
        End
    End Sub

    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Elapsed
        ' Pausing the timer keeps ticks from overlapping while this runs; it restarts below even
        ' after an error.
        tmrBlink.Enabled = False
        Try
            ' An enabled label is logged as a time out when greyed out, and as a return to normal
            ' when enabled on the next tick.
            If lblLastUpdated.Enabled = True Then
                lblLastUpdated.Enabled = False
                WriteLogDisconnect("time out")
            Else
                lblLastUpdated.Enabled = True
                WriteLogDisconnect("return to normal state")
            End If
        Catch ex As Exception
            MsgBox("tmrBlink: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
        tmrBlink.Enabled = True
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
        End
    End Sub
End Class
