' Holds the designer-side declarations for a channel-settings form: group boxes, buttons, combo
' boxes, text boxes and two data grids with their column objects, plus the form's shared working
' state. A logger interface object, several data tables, an Excel worksheet reference, module-code
' and sensor-ID arrays and two blink timers are fields here, so any code in the partial class can
' use them without passing them around. The constructor must run InitializeComponent before any
' control field is touched, and Dispose releases the designer's component container.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.ServiceProcess
Imports System.Timers
Imports Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates and lays out every control field declared below, so none of them
    ''' can be used before this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the component container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing is True), not during
            ' finalization, and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DGRD As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DGRDModules As System.Windows.Forms.DataGridView
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btn As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddVirtual As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnAddformula As System.Windows.Forms.Button
    Friend WithEvents btnSensorUpdate As System.Windows.Forms.Button
    Friend WithEvents btnSensorDel As System.Windows.Forms.Button
    Friend WithEvents btnIitielize As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents LoggerModuleName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoggerModuleModel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VendorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HardwareVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoftwareVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChannelNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFinalFormoola As System.Windows.Forms.TextBox
    Friend WithEvents chbxManualInpit As System.Windows.Forms.CheckBox
    Friend WithEvents btnReadFromConfig As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbModule As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSentype As System.Windows.Forms.ComboBox
    Friend WithEvents cmbaliasname As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbunit As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnRange As System.Windows.Forms.Button
    Friend WithEvents cmbchannelName As System.Windows.Forms.ComboBox
    Friend WithEvents btnScanChannelName As System.Windows.Forms.Button
    Friend WithEvents SSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SenID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenOwner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AliasName As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SenValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents formula As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Created when the form is constructed, and declared WithEvents so procedures in this class
    ''' can bind to its events with Handles clauses.
    ''' </summary>
    Public WithEvents BUS_Interface As New clsLoggerInterface

#Region "Variables"

    ''' <summary>
    ''' These tables and the Public ones below start empty, with no columns, until code in the class
    ''' builds them.
    ''' </summary>
    Dim tblSensor As New System.Data.DataTable
    Dim tblSensor1 As New System.Data.DataTable
    Dim tblModules As New System.Data.DataTable
    Dim tblSen As New System.Data.DataTable

    ''' <summary>
    ''' Stays Nothing until an Excel worksheet is assigned, so any use must check it first.
    ''' </summary>
    Dim worksheet As _Worksheet
    Const _default_screen_width As Single = 1600

    ''' <summary>
    ''' The VB bound (0) gives one element at index 0, so Length is 1 until the array is resized.
    ''' </summary>
    Public ArrayModuleCode(0) As Integer
    Public tblAddSensors As New System.Data.DataTable
    Public tbl As New System.Data.DataTable
    Public tblAddSen As New System.Data.DataTable
    Public dgdSensors As New System.Data.DataTable
    Public dgSensorIndex As Integer = 0
    ''' <summary>
    ''' The bound (1) gives two elements, at indices 0 and 1.
    ''' </summary>
    Private SensorID(1) As Long
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so handlers that change controls must marshal to the UI thread. Each timer stays
    ''' stopped until it is started or Enabled is set.
    ''' </summary>
    Public WithEvents tmrBlinkButton1 As New System.Timers.Timer
    Public WithEvents tmrBlinkButton2 As New System.Timers.Timer

    ''' <summary>
    ''' Starts False on every new form instance.
    ''' </summary>
    Dim flagchange As Boolean = False
#End Region

End Class
