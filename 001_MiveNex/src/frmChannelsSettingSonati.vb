' Declares the control fields, construction and disposal of a Windows form that pairs a
' logger-module grid with a sensor grid, along with the data tables, logger interface and timers
' the form keeps. Option Compare Text makes string comparisons in this file case-insensitive, so
' "Temp" = "temp" is True.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form is built through InitializeComponent before anything else, so the WithEvents
    ''' control fields are meant to be set only after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose (disposing True); the
            ' Nothing check covers a form that never created a component container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handlers bind with Handles clauses, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DGRD As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DGRDModules As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddVirtual As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnAddformula As System.Windows.Forms.Button
    Friend WithEvents btnIitielize As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    ''' <summary>
    ''' These seven text columns describe a logger module, one per attribute, ending with its
    ''' channel number.
    ''' </summary>
    Friend WithEvents LoggerModuleName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoggerModuleModel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VendorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HardwareVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoftwareVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChannelNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFinalFormoola As System.Windows.Forms.TextBox
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents btnSensorUpdate As System.Windows.Forms.Button
    Friend WithEvents btnSensorDel As System.Windows.Forms.Button
    Friend WithEvents btnSelectall As System.Windows.Forms.Button
    Friend WithEvents cmbunit As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbaliasname As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSentype As System.Windows.Forms.ComboBox
    Friend WithEvents cmbModule As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtChanelName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The sensor grid starts with a check-box selection column; type, alias and unit are drop-down
    ''' columns while ID, owner, name, value and formula are text.
    ''' </summary>
    Friend WithEvents SSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SenID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenOwner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AliasName As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SenValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents formula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnRange As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button

    Dim row_counter As Integer = 0
    ''' <summary>
    ''' Field initializers run before the constructor body, so this interface object already exists
    ''' when InitializeComponent runs.
    ''' </summary>
    Public WithEvents BUS_Interface As New clsLoggerInterface
    Dim tblSensor As New DataTable
    Dim tblSensor1 As New DataTable
    Dim tblModules As New DataTable
    Dim tblcmbo As New DataTable
    Private Const _default_screen_width As Single = 1600

    ''' <summary>
    ''' In VB the bound is the top index, so this array holds one element (index 0) and SensorID
    ''' below holds two (indexes 0 and 1).
    ''' </summary>
    Public ArrayModuleCode(0) As Integer
    Public tblAddSensors As New DataTable
    Public tbl As New DataTable
    Public tblAddSen As New DataTable
    Public dgdSensors As New DataTable
    Public dgSensorIndex As Integer = 0
    Dim SensorID(1) As Long

    ''' <summary>
    ''' A System.Timers.Timer starts disabled with a 100 ms interval, and without a
    ''' SynchronizingObject it raises Elapsed on a thread-pool thread, so its handlers cannot touch
    ''' controls directly.
    ''' </summary>
    Public WithEvents tmrBlinkButton1 As System.Timers.Timer = New System.Timers.Timer()
    Public WithEvents tmrBlinkButton2 As System.Timers.Timer = New System.Timers.Timer()

End Class
