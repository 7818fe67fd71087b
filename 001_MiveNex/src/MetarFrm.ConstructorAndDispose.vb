Imports MiveNex.CLSCommon
Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both child forms are created with this form, before the constructor body runs.
    ''' </summary>
    Private _frmMetarGozashte As New frmMetarGozashte
    Private _frmMetarHazer As New frmMetarHazer

#Region " Fields "

    ''' <summary>
    ''' Starts empty; each string key holds a list of string arrays.
    ''' </summary>
    Private _lookups As New Dictionary(Of String, List(Of String()))

    Private _inWet As Boolean = False
    Private _inDew As Boolean = False

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures base disposal runs even if disposing components throws.
        Try
            ' Managed components are released only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
