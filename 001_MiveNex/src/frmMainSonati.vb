' Declares the designer-side state of a Windows Forms main window: the constructor builds the
' controls through InitializeComponent, and Dispose releases the designer's component container
' before the base form. Alongside the menu items it holds public DataTable fields, two report-form
' references, an update timer and a public integer array. Option Compare Text makes string = and
' Like comparisons in this file case-insensitive.
Option Compare Text

Imports System.Net.Mail
Imports System.Math
Imports System.Threading

Imports System.ServiceProcess
Imports System.Net.Sockets



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before any other code in
    ''' the form touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' When called from the finalizer (disposing False), managed components are left alone;
            ' components stays Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these items through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents AddRemoveRunWayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRemoveParametersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubImportantRunWayParameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSubCommunication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnusubDial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnusubsyn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubConnection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubShamsiSensor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnusubLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmnuCommunicationMessageHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents بروزرسانیToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UC_Details2 As UC_Details

    ''' <summary>
    ''' These tables are declared without New, so they start as Nothing and must be assigned before
    ''' any code reads them.
    ''' </summary>
    Public tblSensors_Main_Gauge, tblSensors_Main_Ref, tblSensors_Main_Quality, tblStation As DataTable
    Public tblSensors_Main_Alarm, tblSensors_Main_Alarm3, tblSensors_Main_Alarm2, tblSensors_Main_Alarm4 As DataTable
    Public tblval1, tblval2, tblval3 As DataTable
    ''' <summary>
    ''' Both form references start as Nothing until a form instance is assigned.
    ''' </summary>
    Dim frmReportBySensorNameCHARTptr As frmReportBySensorNameCHART
    Dim frmMonthlyShamsiptr As frmReportMonthlyshamsi

    ''' <summary>
    ''' A System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so any handler that touches controls must marshal back to the UI thread.
    ''' </summary>
    Private tmrUpdate As System.Timers.Timer

    ''' <summary>
    ''' Public and mutable, with 100 entries indexed 0 to 99; entries 0 and 2 hold -1.
    ''' </summary>
    Public Ph() As Integer = {-1, 30, -1, 28, 19, 19, 23, 23, 23, 23, 20, 20, 20, 0, 9, 9, 9, 0, 23, 48, 9, 9, 14, 18, 8, 40, 7, 7, 20, 0, 23, 23, 23, 23, 23, 23, 23, 23, 23, 23, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 9, 9, 9, 9, 9, 9, 10, 10, 9, 9, 9, 9, 9, 9, 9, 9, 8, 8, 5, 5, 14, 14, 14, 14, 14, 14, 18, 18, 18, 18, 40, 40, 40, 7, 7, 7, 7, 7, 7, 7, 7, 9, 9, 9, 9, 9, 9, 9, 9, 9}


End Class
