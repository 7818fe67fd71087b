' Declares the buoy form's controls and two private working fields, and disposes the form's
' component container before the base form is disposed. Every control is a WithEvents field, so
' Handles clauses elsewhere in the partial class frmBuoy can bind to its events, and those
' handlers can change the control that a field points to. Option Compare Text makes string
' comparisons written in this file ignore case, such as "ABC" = "abc" giving True. The constructor
' runs InitializeComponent, and only then do the fields declared below refer to anything.
Option Compare Text

Imports IniFile
Imports MiveNex.Module1
Imports System.ServiceProcess
Imports System.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBuoy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor only calls InitializeComponent, so any setting up of the controls below has
    ''' to be in that method or run after it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs when disposing the component
        ' container throws, so the form's own window and resources are released either way.
        Try
            ' When disposing is False the call comes from finalization, and managed objects such
            ' as the container must not be touched. components is Nothing when nothing was ever
            ' assigned to it, and the check guards that case.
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
    ''' WithEvents lets a handler use a Handles clause on these fields. Assigning a new control to
    ''' one of them moves that handler to the new control and unhooks it from the old one.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents txmnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtQAA As System.Windows.Forms.TextBox
    Friend WithEvents txtQt As System.Windows.Forms.TextBox
    Friend WithEvents txtQll As System.Windows.Forms.TextBox
    Friend WithEvents btnQAA As System.Windows.Forms.Button
    Friend WithEvents btnQt As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    ''' <summary>
    ''' txtNumber is a plain TextBox with no input filtering at this level, so any code that reads
    ''' it as a number has to handle empty or non-numeric text.
    ''' </summary>
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnQll As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbUTC As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' DateTimePicker2 is the only date control declared on this form.
    ''' </summary>
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnQd_1 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtAirPressChange As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtAirPressChangeChar As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtQx_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtQFF As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtQd_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAirPressure As System.Windows.Forms.TextBox
    Friend WithEvents txtRH As System.Windows.Forms.TextBox
    Friend WithEvents txtDewPoint As System.Windows.Forms.TextBox
    Friend WithEvents txtAirTemperature As System.Windows.Forms.TextBox
    Friend WithEvents txtWindSpeed As System.Windows.Forms.TextBox
    Friend WithEvents txtWindDirection As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnQd_2 As System.Windows.Forms.Button
    Friend WithEvents btnQx_2 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtWaveHeight5 As System.Windows.Forms.TextBox
    Friend WithEvents txtWavePeriodSec As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtQd_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtQx_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtWaveHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtWavePeriod As System.Windows.Forms.TextBox
    Friend WithEvents txtSeaTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtSalinity As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblstatus is a Label, so it can only show text and takes no input.
    ''' </summary>
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' ComboBox1, cmbDepth2 and cmbDepth are separate controls, so a choice made in one does not
    ''' change the others unless a handler copies it.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDepth2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDepth As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Dim at class level makes this field Private to frmBuoy. It stays Nothing until assigned, so
    ''' members that use it have to assign it first or check it.
    ''' </summary>
    Dim _bufrBouy As MDL_BUFR_CODES.CLS_BUOY_BUFR
    ''' <summary>
    ''' tblminmax is also Private and starts as Nothing. Reading its Rows or Columns before a
    ''' DataTable is assigned throws a NullReferenceException.
    ''' </summary>
    Dim tblminmax As DataTable
End Class
