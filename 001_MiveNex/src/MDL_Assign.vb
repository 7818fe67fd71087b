' Holds project-wide shared fields, which are not assigned in this module.
Imports System.Data.OleDb

Module MDL_Assign
    Public mysyn As cSYNOP_IR
    Public mymetar As cMETAR
    Public _buoy As CLS_BUOY
    ''' <summary>
    ''' Private to this module and created as an empty table.
    ''' </summary>
    Dim tblminmax As New DataTable
End Module
