' Declares public report-object variables, plus three private DataTables and a pressure string
' that start out empty.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Module MDL_Assign
    Public mysyn As cSYNOP_IR, mymetar As cMETAR, _buoy As CLS_BUOY
    Dim tblminmax As New DataTable
    Dim tblValueT As New DataTable
    Dim tblValueRH As New DataTable

    Dim AirPressure As String = ""



End Module
