' Windows Forms designer partial class for a form showing wind speed and direction over several
' periods, gusts, temperature, humidity, pressure and sunshine readings. The designer's
' InitializeComponent creates the controls, and the constructor must call it before any control
' field is used. The class also owns data tables, a timer and two gauge panels that other code
' fills and drives. Dispose releases the designer's component container and then the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWindANDImportantParameter
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can attach to their events. They stay Nothing
    ''' until InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents SplitContainer10 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtQNHhg As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt06_24 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinHumidity As System.Windows.Forms.TextBox
    Friend WithEvents lblminhumidity As System.Windows.Forms.Label
    Friend WithEvents txtMaxHumidity As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxhumidity As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWDAvg_10 As System.Windows.Forms.TextBox
    Friend WithEvents lblWD_10 As System.Windows.Forms.Label
    Friend WithEvents txtWSAvg_10 As System.Windows.Forms.TextBox
    Friend WithEvents lblWS_10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblWS_2 As System.Windows.Forms.Label
    Friend WithEvents txtWDAvg_2 As System.Windows.Forms.TextBox
    Friend WithEvents lblWD_2 As System.Windows.Forms.Label
    Friend WithEvents txtWSAvg_2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDatetime4wind As System.Windows.Forms.Label
    Friend WithEvents lblWS_24 As System.Windows.Forms.Label
    Friend WithEvents txtWDMax_24 As System.Windows.Forms.TextBox
    Friend WithEvents lblWD_24 As System.Windows.Forms.Label
    Friend WithEvents txtWSMax_24 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinTemperature As System.Windows.Forms.TextBox
    Friend WithEvents lblMinTemp As System.Windows.Forms.Label
    Friend WithEvents txtMaxTemperature As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxTemp As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinTemperature24 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMaxTemperature24 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinPresure24 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMaxPresure24 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSunshine As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtWDGusty As System.Windows.Forms.TextBox
    Friend WithEvents txtWSGusty As System.Windows.Forms.TextBox
    Friend WithEvents lblgustytime As System.Windows.Forms.Label

    ''' <summary>
    ''' Both tables are created empty, with no columns, when the form is constructed, so any schema
    ''' must be added by the code that fills them.
    ''' </summary>
    Public tblSensors_Wind As New DataTable
    Public tblSensors_Winds As New DataTable
    ''' <summary>
    ''' A System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set. Handlers that touch controls must therefore marshal to the UI thread with Invoke. It
    ''' starts disabled with the default 100 ms interval.
    ''' </summary>
    Public WithEvents tmrUpdateValue4Wind As New System.Timers.Timer

    ''' <summary>
    ''' Field initializers run before the constructor body, so both gauge panels exist before
    ''' InitializeComponent runs.
    ''' </summary>
    Dim gpWindSpeed As New clsGaugePanel.GaugePanel
    Dim gpwindDirection As New clsGaugePanel.GaugePanel


    Dim datetime4maxval As String = ""
    ''' <summary>
    ''' Holds DateTime.MinValue until something assigns it.
    ''' </summary>
    Dim datetime4maxvalDT As DateTime

    ''' <summary>
    ''' Unlike the tables above, these four are never instantiated here and stay Nothing until
    ''' assigned from outside. Reading them earlier throws NullReferenceException.
    ''' </summary>
    Public tblSensors_Main_Wind As DataTable
    Public tblval1 As DataTable
    Public tblval2 As DataTable
    Public tblval3 As DataTable
    Dim flagimportant As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run here, so that the WithEvents control fields are non-null before
    ''' any handler or caller uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure base disposal still runs if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization and managed objects are
            ' left alone. The components container can also be Nothing if the designer created no
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last, so the form's handle and child controls are released after the designer
            ' components.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
