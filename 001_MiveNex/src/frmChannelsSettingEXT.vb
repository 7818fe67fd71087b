' Declares the designer half of a Windows Forms dialog: its controls, the constructor and Dispose,
' plus form-wide state. That state is a logger bus interface, several DataTables, an Excel
' worksheet reference, module and sensor arrays, and two blink timers. Option Compare Text makes
' every string comparison in the file case-insensitive, including =, <, InStr and Like.
Option Compare Text
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel.XlSearchDirection
Imports Microsoft.Office.Interop.Excel.XlLookAt
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading
Imports System.Timers
Imports System.Collections.Generic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent is the only step of construction, so whatever it sets up is ready once
    ''' New returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, and the managed container
            ' is left alone. The null check covers a form with no registered components.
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
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents cmbchannelName As System.Windows.Forms.ComboBox
    Friend WithEvents btnRange As System.Windows.Forms.Button
    Friend WithEvents cmbunit As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbaliasname As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbSentype As System.Windows.Forms.ComboBox
    Friend WithEvents cmbModule As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnReadFromConfig As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chbxManualInpit As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFinalFormoola As System.Windows.Forms.TextBox
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents btnIitielize As System.Windows.Forms.Button
    Friend WithEvents btnAddformula As System.Windows.Forms.Button
    Friend WithEvents btnAddVirtual As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnSensorUpdate As System.Windows.Forms.Button
    Friend WithEvents btnSensorDel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The DGRD grid pairs with the DataGridView column fields that follow. These are a checkbox
    ''' select column, text columns, and combo box columns for type, alias and unit.
    ''' </summary>
    Friend WithEvents DGRD As System.Windows.Forms.DataGridView
    Friend WithEvents SSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SenID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenOwner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AliasName As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SenValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents formula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DGRDModules As System.Windows.Forms.DataGridView
    Friend WithEvents LoggerModuleName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoggerModuleModel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VendorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HardwareVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoftwareVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChannelNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents btnScanChannelName As Button

    ''' <summary>
    ''' This instance is created when the form is constructed. Being WithEvents, its events can be
    ''' handled by methods with Handles clauses.
    ''' </summary>
    Public WithEvents BUS_Interface As New clsLoggerInterface()
    Dim tblSensor As New DataTable
    Dim tblSensor1 As New DataTable
    Private tblModules As New DataTable
    Dim tblSen As New DataTable
    ''' <summary>
    ''' The worksheet is Nothing until something assigns it, so code using it must check first.
    ''' </summary>
    Dim worksheet As Microsoft.Office.Interop.Excel._Worksheet
    Private Const _default_screen_width As Single = 1600
    ''' <summary>
    ''' In VB the array bound is the upper index, so (0) gives one element, ArrayModuleCode(0),
    ''' initially 0.
    ''' </summary>
    Public ArrayModuleCode(0) As Integer
    Public tblAddSensors As New DataTable
    Public tbl As New DataTable
    Public tblAddSen As New DataTable
    Public dgdSensors As New DataTable
    Public dgSensorIndex As Integer = 0
    ''' <summary>
    ''' The bound of 1 gives two elements at indices 0 and 1, both starting at 0.
    ''' </summary>
    Private SensorID(1) As Long
    ''' <summary>
    ''' A System.Timers.Timer starts disabled and raises Elapsed on a thread-pool thread unless
    ''' SynchronizingObject is set. Handlers that touch controls must marshal back to the UI thread.
    ''' </summary>
    Public WithEvents tmrBlinkButton1 As New Timers.Timer
    Public WithEvents tmrBlinkButton2 As New Timers.Timer
    ''' <summary>
    ''' This flag starts False for every new form instance.
    ''' </summary>
    Dim flagchange As Boolean = False
End Class
