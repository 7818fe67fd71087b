' Declares, as one part of the partial frmClimat form class, the controls and state the form works
' with: paired labels and text boxes, a group box, buttons, check boxes and status labels. All of
' these are Friend WithEvents fields, so event handlers in other parts of the class can bind to
' them with Handles clauses. The class also holds four private DataTable fields, a clsCLIMAT
' instance created along with the form, and a fixed width constant. Option Compare Text makes
' every string comparison in this file case-insensitive, ordered by the current culture's text
' rules.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one detaches any
    ''' Handles-clause handlers from the old control and attaches them to the new one, and setting a
    ''' field to Nothing silently unhooks them. Friend access lets any code in the same assembly
    ''' read or replace these controls, so renaming or removing one breaks every handler and
    ''' initializer that names it.
    ''' </summary>
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txt3DayBarf50 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txt3DayBarf10 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txt3DayBarf1 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txt3DayBarf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txt3DayRain150 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txt3DayRain100 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txt3DayRain50 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txt3DayRain10 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txt3DayRain5 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents txt3DayRain1 As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents txt3DayDid1000 As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents txt3DayDid100 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txt3DayDid50 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents txt3DayWS30 As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents txt3DayWS20 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txt3DayWS10 As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents txt3DayTempMax0 As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents txt3DayTempMin0 As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents txt3DayTemp40 As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents txt3DayTemp35 As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents txt3DayTemp30 As System.Windows.Forms.TextBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents txt3DayTemp25 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A GroupBox is only a container. Moving a text box into or out of it changes that control's
    ''' parent and coordinate origin, not its field or its event wiring.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents txt4TempMinRead As System.Windows.Forms.TextBox
    Friend WithEvents txt4TempMaxRead As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents txt4MinTempDay As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents txt4MinTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents txt4DayTagarg As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents txt4DayToofan As System.Windows.Forms.TextBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents txt4MaxTempDay As System.Windows.Forms.TextBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents txt4MaxTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents txt4MaxWSDay As System.Windows.Forms.TextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents txt4Gasti As System.Windows.Forms.TextBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents txt4MinAvgTempDay As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents txt4MinAvgTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents txt4MaxRainDay As System.Windows.Forms.TextBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents txt4MaxRain As System.Windows.Forms.TextBox
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents txt4MaxAvgTempDay As System.Windows.Forms.TextBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents txt4MaxAvgTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label142 As System.Windows.Forms.Label
    ''' <summary>
    ''' Button1 and Button2 have generic names, so nothing here shows what they do. Their behavior
    ''' lives only in handlers that name these fields, so search by field name before renaming
    ''' either one.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Like the other TextBox fields, txtClimat holds its content as a String in Text. Any numeric
    ''' use needs parsing by the code that reads it, and an empty box yields an empty string rather
    ''' than Nothing.
    ''' </summary>
    Friend WithEvents txtClimat As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' These two are Labels, so users cannot edit them the way they can edit the TextBox fields.
    ''' They only show text that code assigns.
    ''' </summary>
    Friend WithEvents lblupdateDateTime As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents chbxBufr As System.Windows.Forms.CheckBox
    Friend WithEvents chbxSending As System.Windows.Forms.CheckBox
    Friend WithEvents lblstatus As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim fields are Private, so these tables are reachable only inside frmClimat.
    ''' Each stays Nothing until a method assigns it, and reading Rows or Columns before then throws
    ''' a NullReferenceException.
    ''' </summary>
    Dim tbls As DataTable     'اطلاعات همدیدی
    Dim tblss As DataTable
    Dim tblMoreDay As DataTable     'مجموع رکوردهای اطلاعاتی که متعلق به زمان قبلی است
    Dim tblcount As DataTable
    ''' <summary>
    ''' clsCLIMATSSSS is a plain field, not WithEvents, so no Handles clause can subscribe to events
    ''' from it; any event wiring must use AddHandler. Generate replaces it with a new one.
    ''' </summary>
    Dim clsCLIMATSSSS As New clsCLIMAT
    ''' <summary>
    ''' As a Const, 1600 is fixed at compile time and copied into every place that uses it, so
    ''' changing it needs a rebuild. Being Private by default, it is visible only inside this class.
    ''' </summary>
    Const _default_screen_width As Integer = 1600

End Class
