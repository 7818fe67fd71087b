' Pulls the present-weather code out of a SYNOP report and connects the main form's menu items to
' the forms and actions they open. It also sets the menu, toolbar and label captions from either
' an English or a Farsi resource class. GetPhenomenafromSynop is a standalone parser: it takes the
' report text and a station code and returns a two-character string, or an empty one when nothing
' qualifies or parsing fails. setToEnglish and setToFarsi assign the same controls in the same
' order from parallel resource classes, so a caption added to one must be added to the other.
' Option Compare Text makes the string equality tests below case-insensitive.
Option Compare Text

Imports ShamsiCalendar
Imports System.IO.Ports
Imports System.Data.SqlClient


Partial Public Class frmMainSonati
    Inherits System.Windows.Forms.Form

#Region "synop FUNCTIONS"

    ''' <summary>
    ''' Returns the two characters after the leading 7 of the last qualifying 7 group in section 1
    ''' of the text after WMOcode. It returns an empty string if there is no such group, if the
    ''' indicator check fails, or if any step throws, since every exception is swallowed. Example:
    ''' for "AAXX 12061 40754 11570 82705 10150 60001 70210 333 ..." with WMOcode "40754", Arr is
    ''' "", "11570", "82705", "10150", "60001", "70210", "". The second character of "11570" is 1,
    ''' "60001" sets IsFirst, and "70210" yields "02".
    ''' </summary>
    Function GetPhenomenafromSynop(ByVal strSynop As String, ByVal WMOcode As String) As String
        Dim str444 As String = ""
        Try
            ' Only the text after the first occurrence of the station code is kept, and only up to
            ' a second occurrence if there is one. A code that does not occur leaves u with a
            ' single element, so u(1) throws and the result is an empty string.
            Dim u() As String = Split(strSynop, WMOcode)
            strSynop = u(1)
            ' Line breaks become spaces so that groups wrapped across lines still separate on the
            ' single-space split below.
            strSynop = strSynop.Replace(vbCrLf, " ")
            ' Everything from the first "333" onward is dropped, so only section 1 groups are
            ' scanned and 7 groups in later sections are ignored.
            Dim strResult() As String = Split(strSynop, "333")

            strSynop = strResult(0)

            ' The remaining text starts with the space that followed the station code, so Arr(0)
            ' is normally empty and Arr(1) is the first group after the code. Doubled spaces
            ' produce extra empty entries, which move groups to higher indexes and affect the i >
            ' 2 test below.
            Dim Arr() As String = Split(strSynop, " ")

            Dim IsFirst As Boolean = False

            ' Groups are scanned only when the second character of that first group is 1 or 4. In
            ' SYNOP this indicator says the weather 7 group is included. Any other value returns
            ' an empty string without scanning further.
            If Mid(Arr(1), 2, 1) = "1" Or Mid(Arr(1), 2, 1) = "4" Then
                ' Each later qualifying 7 group overwrites str444, so the last one wins.
                For i As Integer = 1 To Arr.Count - 1
                    ' A 7 group only counts after the cloud-cover-and-wind group in Arr(2), or once a
                    ' 5 or 6 group has been seen. This skips earlier groups that start with 7, such
                    ' as a cloud-cover-and-wind group with 7 oktas.
                    If Mid(Arr(i), 1, 1) = "5" Or Mid(Arr(i), 1, 1) = "6" Then
                        IsFirst = True
                    ElseIf Mid(Arr(i), 1, 1) = "7" And (IsFirst Or i > 2) Then
                        ' Mid does not fail on short groups: a lone "7" gives an empty string and
                        ' "71" gives "1".
                        str444 = Mid(Arr(i), 2, 2)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        Return str444
    End Function

#End Region

#Region "MENUS'CLICK"
    Private Sub mnuSunLocalRutine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSunLocalRutine.Click
        Try
            ' A new instance is created on every click and shown modally, so this handler waits
            ' until the dialog closes. Any exception from creating or showing it is ignored.
            Dim mnfrmlocal As New frmLocalRoutine
            mnfrmlocal.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub mnuForcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuForcast.Click
        ' frmForecast is the form's default instance, so repeated clicks act on one shared window
        ' rather than opening copies. The same holds for the other bare Show calls in this class.
        frmForecast.Show()
    End Sub
    Private Sub AddRemoveRunWayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRemoveRunWayToolStripMenuItem.Click
        frmRunWayAddRemove.Show()
    End Sub
    Private Sub AddRemoveParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRemoveParametersToolStripMenuItem1.Click
        frmRunWayParametersAddRemove.Show()
    End Sub
    Private Sub mnuSubImportantRunWayParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubImportantRunWayParameters.Click
        frmImportantAirportParam.Show()
    End Sub
#Region "MNU'SLANGUAGE"


    ''' <summary>
    ''' Assigns English captions from RsrcFrmMainSonatiEng. Everything sits in one Try with an empty
    ''' Catch, so a failing lookup silently stops at that control and leaves the later controls with
    ''' their previous captions.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            mnuSystem.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSystem
            mnuDatalogger.Text = My.Resources.RsrcFrmMainSonatiEng.mnuDatalogger
            mnuReports.Text = My.Resources.RsrcFrmMainSonatiEng.mnuReports
            mnuStandardReport.Text = My.Resources.RsrcFrmMainSonatiEng.mnuStandardReport
            mnuForcast.Text = My.Resources.RsrcFrmMainSonatiEng.mnuForcast
            mnuHelp.Text = My.Resources.RsrcFrmMainSonatiEng.mnuHelp


            mnuSubLogin.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubLogin
            mnuSubLogOut.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubLogOut
            mnuSubStart.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubStart
            mnuSubExit.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubExit
            mnuSubStation.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubStation
            mnuSubVoiceAlarm.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubVoiceAlarm
            mnuSubUsers.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubUsers
            tsmnuServiceSettings.Text = My.Resources.RsrcFrmMainSonatiEng.tsmnuServiceSettings
            tsmnuExe.Text = My.Resources.RsrcFrmMainSonatiEng.tsmnuExe
            mnuSubPressureTemperature.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubPressureTemperature
            mnuSubReportByDateTime.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubReportByDateTime
            tsmnuReportBySensor.Text = My.Resources.RsrcFrmMainSonatiEng.tsmnuReportBySensor
            mnuSubReportByMonth.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubReportByMonth
            mnuSubReportByYear.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubReportByYear
            mnuSubMonthlyShamsi.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubMonthlyShamsi
            mnuSubMetar.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubMetar
            mnuSubClimat.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubClimat
            mnuSubBouy.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubBouy
            mnusubsyn.Text = My.Resources.RsrcFrmMainSonatiEng.mnusubsyn
            mnuSubMaxMin.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubMaxMin
            mnuSubEnterData.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubEnterData
            mnuSubEditor.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubEditor
            mnuSubSentSynMet.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubSentSynMet
            نمایشگزارشهایSCDataBufrLogsToolStripMenuItem.Text = My.Resources.RsrcFrmMainSonatiEng.نمایشگزارشهایSCDataBufrLogsToolStripMenuItem
            mnuSubEditSynop.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubEditSynop
            ' The field is mnuSunLocalRutine but its resource key is mnuSubLocalRutine, and
            ' tsLogOut below reads the key tsLogout. A rename must therefore touch both the field
            ' and the key, in both resource classes.
            mnuSunLocalRutine.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubLocalRutine
            mnuSubAboutSystem.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubAboutSystem
            tsLogin.Text = My.Resources.RsrcFrmMainSonatiEng.tsLogin
            tsLogOut.Text = My.Resources.RsrcFrmMainSonatiEng.tsLogout
            tsmnuSensors.Text = My.Resources.RsrcFrmMainSonatiEng.tsmnuSensors
            ToolSYearly.Text = My.Resources.RsrcFrmMainSonatiEng.ToolSYearly
            ToolStripButton8.Text = My.Resources.RsrcFrmMainSonatiEng.ToolStripButton8
            tsReports.Text = My.Resources.RsrcFrmMainSonatiEng.tsReports
            tsDial.Text = My.Resources.RsrcFrmMainSonatiEng.tsDial
            tsSynop.Text = My.Resources.RsrcFrmMainSonatiEng.tsSynop
            tsMetar.Text = My.Resources.RsrcFrmMainSonatiEng.tsMetar
            tsbtnCommunication.Text = My.Resources.RsrcFrmMainSonatiEng.tsbtnCommunication
            lblOpenFormtxt.Text = My.Resources.RsrcFrmMainSonatiEng.lblOpenFormtxt
            lblLastUpdatetxt.Text = My.Resources.RsrcFrmMainSonatiEng.lblLastUpdatetxt
            lblpic.Text = My.Resources.RsrcFrmMainSonatiEng.lblpic
            mnuRunWay.Text = My.Resources.RsrcFrmMainSonatiEng.mnuRunWay

            mnuSubAddStation.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubAddStation
            mnusubReportViaSimpleEditor.Text = My.Resources.RsrcFrmMainSonatiEng.mnusubReportViaSimpleEditor
            mnusubSimpleEditor.Text = My.Resources.RsrcFrmMainSonatiEng.mnusubSimpleEditor
            Me.Text = My.Resources.RsrcFrmMainSonatiEng.Text

            gBoxStationDesc.Text = My.Resources.RsrcFrmMainSonatiEng.gBoxStationDesc
            mnusubDial.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubDial
            mnuSubCommunication.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSubCommunication
            mnusubLanguage.Text = My.Resources.RsrcFrmMainSonatiEng.mnuSublanguage
            ' This one caption comes from RsrcfrmMainEng rather than RsrcFrmMainSonatiEng, so
            ' changing its text means editing that other resource set. setToFarsi does the same
            ' with RsrcfrmMainFarsi.
            mnuSubConnection.Text = My.Resources.RsrcfrmMainEng.mnuSubConnection

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors setToEnglish line for line using RsrcFrmMainSonatiFarsi, but without a Try. An
    ''' exception here reaches the caller, and the controls after the failing line keep their old
    ''' captions.
    ''' </summary>
    Private Sub setToFarsi()
        mnuSystem.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSystem
        mnuDatalogger.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuDatalogger
        mnuReports.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuReports
        mnuStandardReport.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuStandardReport
        mnuForcast.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuForcast
        mnuHelp.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuHelp


        mnuSubLogin.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubLogin
        mnuSubLogOut.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubLogOut
        mnuSubStart.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubStart
        mnuSubExit.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubExit
        mnuSubStation.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubStation
        mnuSubVoiceAlarm.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubVoiceAlarm
        mnuSubUsers.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubUsers
        tsmnuServiceSettings.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsmnuServiceSettings
        tsmnuExe.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsmnuExe
        mnuSubPressureTemperature.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubPressureTemperature
        mnuSubReportByDateTime.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubReportByDateTime
        tsmnuReportBySensor.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsmnuReportBySensor
        mnuSubReportByMonth.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubReportByMonth
        mnuSubReportByYear.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubReportByYear
        mnuSubMonthlyShamsi.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubMonthlyShamsi
        mnuSubMetar.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubMetar
        mnuSubClimat.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubClimat
        mnuSubBouy.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubBouy
        mnusubsyn.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnusubsyn
        mnuSubMaxMin.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubMaxMin
        mnuSubEnterData.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubEnterData
        mnuSubEditor.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubEditor
        mnuSubSentSynMet.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubSentSynMet
        نمایشگزارشهایSCDataBufrLogsToolStripMenuItem.Text = My.Resources.RsrcFrmMainSonatiFarsi.نمایشگزارشهایSCDataBufrLogsToolStripMenuItem
        mnuSubEditSynop.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubEditSynop
        mnuSunLocalRutine.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubLocalRutine
        mnuSubAboutSystem.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubAboutSystem
        tsLogin.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsLogin
        tsLogOut.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsLogout
        tsmnuSensors.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsmnuSensors
        ToolSYearly.Text = My.Resources.RsrcFrmMainSonatiFarsi.ToolSYearly
        ToolStripButton8.Text = My.Resources.RsrcFrmMainSonatiFarsi.ToolStripButton8
        tsReports.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsReports
        tsDial.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsDial
        tsSynop.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsSynop
        tsMetar.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsMetar
        tsbtnCommunication.Text = My.Resources.RsrcFrmMainSonatiFarsi.tsbtnCommunication
        lblOpenFormtxt.Text = My.Resources.RsrcFrmMainSonatiFarsi.lblOpenFormtxt
        lblLastUpdatetxt.Text = My.Resources.RsrcFrmMainSonatiFarsi.lblLastUpdatetxt
        lblpic.Text = My.Resources.RsrcFrmMainSonatiFarsi.lblpic
        mnuRunWay.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuRunWay

        mnuSubAddStation.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubAddStation
        mnusubReportViaSimpleEditor.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnusubReportViaSimpleEditor
        mnusubSimpleEditor.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnusubSimpleEditor
        Me.Text = My.Resources.RsrcFrmMainSonatiFarsi.Text

        gBoxStationDesc.Text = My.Resources.RsrcFrmMainSonatiFarsi.gBoxStationDesc
        mnusubDial.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubDial
        mnuSubCommunication.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSubCommunication
        mnusubLanguage.Text = My.Resources.RsrcFrmMainSonatiFarsi.mnuSublanguage
        mnuSubConnection.Text = My.Resources.RsrcfrmMainFarsi.mnuSubConnection

    End Sub

#End Region

    Private Sub mnuSubCommunication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubCommunication.Click
        frmCommunication.Show()
    End Sub

    Private Sub mnusubDial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusubDial.Click
        Try
            ' Errors from Dial are reported, not swallowed. The message box text starts with
            ' "btnDial_Click1", which is the string to search for when tracing such a message back
            ' to this handler.
            Dial()
        Catch ex As Exception
            MsgBox("btnDial_Click1  " & ex.Message)
        End Try
    End Sub

    Private Sub mnusubheckConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmCheckConnection.Show()
    End Sub
    Private Sub mnuSubMonthlyShamsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubMonthlyShamsi.Click

        ' Each click creates a new report form and stores it in the shared field
        ' frmMonthlyShamsiptr. This replaces the reference to any earlier instance, but that
        ' earlier form stays open until the user closes it.
        frmMonthlyShamsiptr = New frmReportMonthlyshamsi
        frmMonthlyShamsiptr.Show()

    End Sub
    Private Sub mnuSubHaftegi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Any exception from showing the form is ignored, so a failure leaves no trace.
            frmHaftegiA.Show()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub mnuSublanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusubLanguage.Click
        frmLanguageMnu.Show()
    End Sub

    Private Sub mnuSubShamsiSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubShamsiSensor.Click
        frmshamsisensor.Show()
    End Sub
    Private Sub mnuSubStation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubStation.Click
        ' ShowDialog makes station selection modal, unlike most handlers here, so the main form is
        ' blocked until that dialog closes.
        frmWMOCode.ShowDialog()
    End Sub
    Private Sub mnuSubConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubConnection.Click
        ' Opens the same default instance as mnusubheckConnection_Click, so both entries lead to
        ' one window.
        frmCheckConnection.Show()
    End Sub
    Private Sub mnuSubMohasebati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMohasebati.Show()
    End Sub
#End Region


    Private Sub tsmnuCommunicationMessageHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuCommunicationMessageHeader.Click
        frmCommunicationMSGHeader.Show()
    End Sub

    Private Sub بروزرسانیToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles بروزرسانیToolStripMenuItem.Click
        Try
            ' Luncher.exe is looked up in the application's own folder, not the current working
            ' directory. Process.Start returns without waiting, so the main form keeps running
            ' while the updater starts. Any failure, not only a missing file, shows the same
            ' message.
            Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Luncher.exe"))
        Catch ex As Exception
            MsgBox("the updater exe is not exist.")
        End Try

    End Sub
End Class
