' Handles shutdown of the main form and two timer ticks that refresh status displays. Closing
' closes the database connection, disables the menus, clears the stored username and then ends the
' process. One tick shows the latest update time for stWmocode. The other shows the newest
' report's type, part of its ID and a weather icon. Each tick stops its timer while it works and
' restarts it afterwards.
Option Compare Text
#Region "Imports"
Imports System.Threading
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports System.Timers

#End Region
Partial Public Class frmMainSonati
    Inherits System.Windows.Forms.Form

    Private Sub frmMainSonati_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Application.Exit is followed by End, which stops the process at once.
        Application.Exit()
        End
    End Sub
    Private Sub frmMainSonati_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        mduMain.DatabaseLayer.Connection_Close()
        tsmnuServiceSettings.Enabled = False
        mnuSubStation.Enabled = False
        mnuSubeditStation.Enabled = False
        mnuSubAddStation.Enabled = False
        mnuSubUsers.Enabled = False
        Try
            ' Errors while clearing the registry username are ignored so that shutdown still
            ' reaches End.
            SetRegKey("Software\Lordabex\AWS\Config", "Username", "")
            tssUsername.Text = ""
        Catch ex As Exception

        End Try

        End
    End Sub
    Private Sub tmrUpdate_Tick(sender As Object, e As EventArgs)
        ' Because every error is caught, the timer is always re-enabled after this query, even
        ' when it fails.
        tmrUpdate.Enabled = False

        Try
            mduMain.DatabaseLayer.GetLastUpdate_Sonati(mduMain.tblss, stWmocode)
            ' An empty table makes Rows(0) throw; the exception is swallowed and the label keeps
            ' its old text.
            lblLastUpdated.Text = Format(mduMain.tblss.Rows(0)("LastDateTime"), "yyyy/MM/dd HH:mm:ss").ToString
        Catch ex As Exception
        End Try

        tmrUpdate.Enabled = True
    End Sub
    Public Sub tmrLastReportSent_Tick(sender As Object, e As EventArgs) Handles tmrLastReportSent.Tick
        tmrLastReportSent.Enabled = False
        Dim phenomenonCode As Integer
        Dim tab As New DataTable
        Dim repID As String
        Dim repTYP As String

        Try

            mduMain.DatabaseLayer.usp_tblReports_Select_TOP_1(tab)
            If tab.Rows.Count = 0 Then
                picPhnomena.Visible = False
                picPhnomena.BorderStyle = BorderStyle.FixedSingle
                lblpic.Visible = True
                ' Exit Sub skips the re-enable at the end, so the timer is restarted here.
                Me.tmrLastReportSent.Enabled = True
                Exit Sub
            Else
                lblpic.Visible = False
                picPhnomena.Visible = True
                picPhnomena.BorderStyle = BorderStyle.FixedSingle
            End If


            ' Mid counts from 1, so this takes characters 16 and 17 of the ID; it gives an empty
            ' string when the ID is shorter than 16 characters.
            repID = Mid(tab.Rows(0).Item("ReportID").ToString(), 16, 2)
            repTYP = tab.Rows(0).Item("ReportTypeName").ToString()
            lbllastreport.Text = GetMsgByCode_Lang("_0002", GetRegKey("Software\Lordabex\AWS\Config", "language")) + repTYP + GetMsgByCode_Lang("_0003", GetRegKey("Software\Lordabex\AWS\Config", "language")) + repID
            ' Option Compare Text makes this test case-insensitive.
            If repTYP = "SYNOP" Then
                phenomenonCode = Ph(GetPhenomenafromSynop(tab.Rows(0).Item("ReportContents").ToString(), stWmocode))
                ' The integer from Ph names the icon file, for example 5 loads ICONS\5.png.
                picPhnomena.Image = Bitmap.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "ICONS", phenomenonCode & ".png"))
            ElseIf repTYP = "Metar" Then
                phenomenonCode = Ph(GetPhenomenafromMetar(tab.Rows(0).Item("ReportContents").ToString()))
                picPhnomena.Image = Bitmap.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "ICONS", phenomenonCode & ".png"))
            Else
                lblpic.Visible = True
                picPhnomena.Visible = False
            End If
        Catch ex As Exception
            ' Any failure, including a missing icon file, hides the picture and logs the message.
            lblpic.Visible = True
            picPhnomena.Visible = False
            mduMain.WriteLog(GetMsgByCode_Lang("_0002", GetRegKey("Software\Lordabex\AWS\Config", "language")) + ex.Message)

        End Try

        tmrLastReportSent.Enabled = True

    End Sub

End Class
