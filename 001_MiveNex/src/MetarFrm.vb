' Declares the controls and two private fields of a Windows Forms window. The controls are text
' boxes, combo boxes, check boxes, labels and buttons arranged in several group boxes, plus a
' result text box and a timer. Every control field is Friend WithEvents, so handlers in any of the
' class's partial files can bind to them with Handles clauses, and code anywhere in the assembly
' can reach them. All fields start as Nothing and must be assigned before use, or access throws
' NullReferenceException. The Imports here apply only to this file, letting it call members of
' Math and File unqualified without affecting the other partial files.
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.IO.File
Imports System.Drawing.Font

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each control field is WithEvents, assigning a new instance detaches Handles-bound
    ''' handlers from the old control and attaches them to the new one. This holds for every control
    ''' field down to Timer1, so replacing a control at run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents comboUTC As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MetarDT As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtdxdxdx As System.Windows.Forms.TextBox
    Friend WithEvents txtdndndn As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents comboGustWindSpeedUnit As System.Windows.Forms.ComboBox
    Friend WithEvents txtGustWindSpeed_mps As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkVRB As System.Windows.Forms.CheckBox
    Friend WithEvents comboWindSpeedUnit As System.Windows.Forms.ComboBox
    Friend WithEvents txtWindSpeed_mps As System.Windows.Forms.TextBox
    Friend WithEvents txtWindDirection As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents comboVisibilityDirection As System.Windows.Forms.ComboBox
    Friend WithEvents txtVisibilityChange As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtVVisibility As System.Windows.Forms.TextBox
    Friend WithEvents txtHVisibility As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPhenomena As System.Windows.Forms.TextBox
    Friend WithEvents btnPhenomena As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPrePhenomena As System.Windows.Forms.TextBox
    Friend WithEvents btnPrePhenomena As System.Windows.Forms.Button
    Friend WithEvents grpLowClouds As System.Windows.Forms.GroupBox
    Friend WithEvents txtQNH As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtAirTemp As System.Windows.Forms.TextBox
    Friend WithEvents txtQNH_inch As System.Windows.Forms.TextBox
    Friend WithEvents lblAVGHVis As System.Windows.Forms.Label
    Friend WithEvents lblDates As System.Windows.Forms.Label
    Friend WithEvents lblDeg1 As System.Windows.Forms.Label
    Friend WithEvents lblDeg2 As System.Windows.Forms.Label
    Friend WithEvents lblDir As System.Windows.Forms.Label
    Friend WithEvents lblHour As System.Windows.Forms.Label
    Friend WithEvents lblM1 As System.Windows.Forms.Label
    Friend WithEvents lblM2 As System.Windows.Forms.Label
    Friend WithEvents lblM3 As System.Windows.Forms.Label
    Friend WithEvents lblMaxVis As System.Windows.Forms.Label
    Friend WithEvents lblMinVis As System.Windows.Forms.Label
    Friend WithEvents lblMS1 As System.Windows.Forms.Label
    Friend WithEvents lblMS2 As System.Windows.Forms.Label
    Friend WithEvents lblParallelBand As System.Windows.Forms.Label
    Friend WithEvents lblPreveiling As System.Windows.Forms.Label
    Friend WithEvents lblRVRBand As System.Windows.Forms.Label
    Friend WithEvents lblupdateDateTimeText As System.Windows.Forms.Label
    Friend WithEvents lblVerticalVis As System.Windows.Forms.Label
    Friend WithEvents lblVisChange1 As System.Windows.Forms.Label
    Friend WithEvents lblVisChange2 As System.Windows.Forms.Label
    Friend WithEvents lblVisibilityChange As System.Windows.Forms.Label
    Friend WithEvents lblWchange As System.Windows.Forms.Label
    Friend WithEvents lblWD As System.Windows.Forms.Label
    Friend WithEvents lblWgusty As System.Windows.Forms.Label
    Friend WithEvents lblWS As System.Windows.Forms.Label
    Friend WithEvents Grp As System.Windows.Forms.GroupBox
    Friend WithEvents GrpWind As System.Windows.Forms.GroupBox
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents btnMohasebati As System.Windows.Forms.Button
    Friend WithEvents CmbVisibility As System.Windows.Forms.ComboBox
    Friend WithEvents lblToolTip As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers may update these
    ''' controls directly without Invoke. It fires only while Enabled is True, and its Interval is
    ''' in milliseconds.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Declared without New, so it holds Nothing until code assigns a table; reading its Rows or
    ''' Columns before then throws NullReferenceException.
    ''' </summary>
    Private tblminmax As DataTable
    ''' <summary>
    ''' Also starts as Nothing and is Private, so unlike the Friend controls above, only members of
    ''' MetarFrm, in any of its partial files, can set or read it.
    ''' </summary>
    Private _bufrMetar As MDL_BUFR_CODES.CLS_METAR_BUFR

End Class
