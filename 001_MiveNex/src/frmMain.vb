' Declares the controls and data fields of the main window: system, datalogger, report, runway and
' help menu items, toolbar buttons, two timers, nested split containers, status labels and picture
' boxes, and two detail user controls, plus DataTables, counters and form references. Option
' Compare Text makes the =, <>, Like and comparison operators on strings in this file ignore case,
' so checks against text such as menu captions or table values match regardless of letter case.
Option Compare Text

Imports System.Net.Mime.MediaTypeNames
Imports System.Data.SqlClient
Imports clsGaugePanel
Imports clsGaugePanel.GaugePanel
Imports clsGaugePanel.GaugeBox
Imports System.Windows.Forms
Imports MiveNex.clsGlobal
Imports ShamsiCalendar.Calendar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing until assigned; in the Windows Forms designer pattern it collects components
    ''' such as timers so they are disposed with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Fields declared WithEvents can be handled through Handles clauses, and assigning a new
    ''' object to one moves those handlers from the old instance to the new one, so replacing a
    ''' control here rather than changing its properties still keeps its events wired.
    ''' </summary>
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMainSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubLogIn_Out As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSubQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainDatalogger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubConnectionSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSubChannelsSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAboutSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmYearReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsDateTimeReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMonthlyReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' These identifiers contain non-ASCII letters, which Visual Basic accepts; keep the spelling
    ''' exactly, because any Handles clause or reference must use the same name.
    ''' </summary>
    Friend WithEvents دربارهماToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents دربارهسیستمToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents گزارشماهانهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents گزارشسالانهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents گزارشهاToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents گزارشبرحسبتاریخوساعتToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmLoggerChannel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents محلبرنامهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmServerPlace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmStationPlace As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Both timers are Windows Forms timers, which raise Tick on the UI thread. Their handlers can
    ''' therefore update grids and labels directly, but any slow work done inside a handler freezes
    ''' the window until it returns.
    ''' </summary>
    Friend WithEvents tmrGridUpdate As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdateLable As System.Windows.Forms.Timer
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsLoggerConfiguration As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolSYearly As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReports As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsDial As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer10 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblOpenFormtxt As System.Windows.Forms.Label
    Friend WithEvents lblOpenForm As System.Windows.Forms.Label
    Friend WithEvents pbx4lblRight As PictureBox
    Friend WithEvents lblLastUpdatetxt As Label
    Friend WithEvents lblLastUpdated As Label
    Friend WithEvents pbx4lblleft As PictureBox
    Friend WithEvents SplitContainer4 As SplitContainer
    Friend WithEvents mnuSubLocalRutine As ToolStripMenuItem
    ''' <summary>
    ''' Two separate UC_Details instances are declared here and below, each with its own events and
    ''' state.
    ''' </summary>
    Friend WithEvents UC_Details1 As UC_Details
    Friend WithEvents mnuForcast As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator51 As ToolStripSeparator
    Friend WithEvents mnuRunWay As ToolStripMenuItem
    Friend WithEvents RunWaySettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddRemoveRunWayToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddRemoveParametersToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents mnuSubImportantRunWayParameters As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator52 As ToolStripSeparator
    Friend WithEvents mnusubDial As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator53 As ToolStripSeparator
    Friend WithEvents mnuSubCommunication As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator54 As ToolStripSeparator
    Friend WithEvents mnusubsyn As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator55 As ToolStripSeparator
    Friend WithEvents mnuSubLanguage As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator56 As ToolStripSeparator
    Friend WithEvents mnuSubShamsiSensor As ToolStripMenuItem
    Friend WithEvents mnusubConnection As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator57 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator58 As ToolStripSeparator
    Friend WithEvents tsmnuCommunicationMessageHeader As ToolStripMenuItem
    ''' <summary>
    ''' A second toolbar button, next to tsLogin, whose name points to dropping the connection; it
    ''' is reached through its own WithEvents field.
    ''' </summary>
    Friend WithEvents tsDisconnenct As ToolStripButton
    Friend WithEvents UC_Details2 As UC_Details
    Friend WithEvents بروزرسانیToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' A class-level Dim is Private, so this field and the other Dim fields below are visible only
    ''' inside this class, unlike the Public tables.
    ''' </summary>
    Dim tabGauge As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Public DataTable fields can be read or replaced by any code holding this form's reference.
    ''' Each one is Nothing until assigned, so reading rows before that raises a
    ''' NullReferenceException.
    ''' </summary>
    Public tblSensors_Main_Gauge As DataTable
    Public dgdSensors As DataTable
    Public tblSensors_Main_Grid As DataTable
    Public tblSensors_Main_Quality As DataTable
    Public tblStation As DataTable
    Public tblSensors_Main_Alarm As DataTable
    Public tblSensors_Main_Alarm3 As DataTable
    Public tblSensors_Main_Alarm2 As DataTable
    Public tblSensors_Main_Alarm4 As DataTable
    Public tblval1 As DataTable
    Public tblval2 As DataTable
    Public tblval3 As DataTable
    ''' <summary>
    ''' Integer fields such as this one and the rcount counters start at zero until assigned.
    ''' </summary>
    Dim indexs As Integer
    ''' <summary>
    ''' An EventArgs field holds Nothing until something assigns it. Passing it to an event handler
    ''' is therefore only safe if that handler ignores its e argument.
    ''' </summary>
    Dim es As System.EventArgs

    Dim GaugeBox3 As GaugeBox


    Dim SplitContainerup As SplitContainer
    ''' <summary>
    ''' A Date field starts at the Date type's minimum value, not at the current time, so any
    ''' elapsed-time check against it will look very old until it is first set.
    ''' </summary>
    Dim UpdateLable As Date

    Dim s As String
    Dim lvRet As Integer
    ''' <summary>
    ''' These report-form references are Nothing until a form is created and assigned. Code must
    ''' check for Nothing, or for a disposed form after the user closes it, before reusing one.
    ''' </summary>
    Dim frmReportBySensorNameCHARTptr As frmReportBySensorNameCHART
    Dim frmMonthlyShamsiptr As frmReportMonthlyshamsi
    Dim rcount2 As Integer
    Dim rcount As Integer
    Dim rcount3 As Integer
    Dim rcount4 As Integer
    ''' <summary>
    ''' Class-level tables such as these keep their data between calls, so each reload must clear or
    ''' replace them to avoid carrying over stale rows.
    ''' </summary>
    Dim tblValue As DataTable
    Dim tblValueT As DataTable
    Dim tblValueP As DataTable
    Dim tblValueRH As DataTable
    Dim tblSensors_Main_Ref2 As DataTable
    Dim tblsamplig As DataTable
    Dim tblVal As DataTable

End Class
