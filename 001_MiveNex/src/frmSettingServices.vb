' Designer-side partial class for a Windows settings form that is built by the constructor and
' torn down by Dispose. It declares the form's controls, among them many combo boxes whose names
' match serial-line settings, plus text boxes, labels and three buttons. It also declares public
' arrays and a private table and interval field that start empty. Option Compare Text makes string
' comparisons in this file ignore case.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettingServices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run first, because every WithEvents control field below stays
    ''' Nothing until it is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally lets the base form release its handle and child controls even when
        ' disposing the component container throws.
        Try
            ' The container is only disposed on an explicit Dispose call, not during finalization,
            ' and it may be Nothing when no component was ever added to it.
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
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and the
    ''' binding follows reassignment of the field.
    ''' </summary>
    Friend WithEvents cmbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbConnectUsing As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbBitPer As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbDatabit As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProtocolID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtport As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNUM As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cmbdataEncode As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cmbPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cboDTR As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboRTS As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cboHandshaking As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' cboParity and cmbParity are separate fields, so a value set in one combo box does not appear
    ''' in the other.
    ''' </summary>
    Friend WithEvents cboParity As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents cboDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents cboRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtfirstphonenum As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtMahsool As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents cmbReadLogRatio As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents btnDiag As System.Windows.Forms.Button
    Friend WithEvents btnxaria As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Despite their cmb prefix, this field and the next three are TextBoxes, so their values are
    ''' read from Text rather than from a selected item.
    ''' </summary>
    Friend WithEvents cmbLoggingPath As System.Windows.Forms.TextBox
    Friend WithEvents cmbmodulcount As System.Windows.Forms.TextBox
    Friend WithEvents cmbLocalLog As System.Windows.Forms.TextBox
    Friend WithEvents cmbftpAliasName As System.Windows.Forms.TextBox
    Friend WithEvents txtRASIP As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label

    ''' <summary>
    ''' An upper bound of 0 gives each of these arrays one slot at index 0, holding Nothing or 0
    ''' until it is set, and growing them needs ReDim Preserve.
    ''' </summary>
    Public ArrayVendorTypeName(0) As String
    Public ArrayVendorTypecode(0) As Integer
    Public ArrayStationTypeName(0) As String
    Public ArrayStationTypeCode(0) As Integer
    ''' <summary>
    ''' Nothing until assigned, so code that reads it must check for Nothing first.
    ''' </summary>
    Private tblSensors_Main_Ref As System.Data.DataTable
    ''' <summary>
    ''' Sender interval in milliseconds, as picked in cmbxSenderInterval; 0 until something sets it.
    ''' </summary>
    Private senderIntervalMs As Integer

End Class
