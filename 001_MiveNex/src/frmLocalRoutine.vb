' Declares part of a Windows form: entry controls, a list view with seven column headers, add and
' remove buttons, a row of link labels, and fields holding a generator object, two other forms and
' a lookup table. Option Compare Text makes every string comparison and Like test in this file
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLocalRoutine
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and assigning a new control
    ''' to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtSIWindSpeed As System.Windows.Forms.TextBox
    Friend WithEvents cboSISigPhenomena As System.Windows.Forms.ComboBox
    Friend WithEvents txtSIPhenomaHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    ''' <summary>
    ''' The order of columns in the view comes from the order the headers are added to it, not from
    ''' the order of these declarations.
    ''' </summary>
    Friend WithEvents lstSupplementaryInfo As System.Windows.Forms.ListView
    Friend WithEvents clmSIWindsheer As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSIWindDirection As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSIWindSpeed As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSIHeight As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSILocation As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSISigPhenomena As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSIBandNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSIAdd As System.Windows.Forms.Button
    Friend WithEvents lnkWind As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSIRemove As System.Windows.Forms.Button
    Friend WithEvents lnkCAVOK As System.Windows.Forms.LinkLabel

        ''' <summary>
        ''' Dim at class level makes these Private fields, and each one is Nothing until it is
        ''' assigned.
        ''' </summary>
        Dim LRGenerator As clsLocalRoutine
        Dim _frmMetarGozashte As frmMetarGozashteLocal
        Dim _frmMetarHazer As frmMetarHazerLocal
        ''' <summary>
        ''' Indexing a missing key throws KeyNotFoundException, so lookups by key need TryGetValue
        ''' or ContainsKey.
        ''' </summary>
        Private _lookups As Dictionary(Of String, List(Of String()))
End Class
