Imports System.Data.SqlClient
Partial Public Class clsDataBase

    ''' <summary>
    ''' One row of tblLogs (as the main and standard-report services write it), for the desktop
    ''' program. Errors are logged and never reach the caller, which calls this from its own Catch.
    ''' </summary>
    Public Sub usp_tblLogs_Insert(ByVal WMOcode As String, ByVal ComponentName As String, ByVal LogSubjectName As String, ByVal strDateTime As String, ByVal LogTypeName As String, ByVal Description As String)
        Dim dCMD As New SqlCommand
        Dim dCON As New SqlConnection
        Try
            dCON.ConnectionString = Me.m_Connection.ConnectionString
            dCMD.Connection = dCON
            dCMD.CommandType = CommandType.StoredProcedure
            dCMD.CommandTimeout = 0
            dCON.Open()
            dCMD.CommandText = "usp_tblLogs_Insert"
            dCMD.Parameters.AddWithValue("@WMOCode", WMOcode)
            dCMD.Parameters.AddWithValue("@DateTime", strDateTime)
            dCMD.Parameters.AddWithValue("@ComponentName", ComponentName)
            dCMD.Parameters.AddWithValue("@LogSubjectName", LogSubjectName)
            dCMD.Parameters.AddWithValue("@LogTypeName", LogTypeName)
            dCMD.Parameters.AddWithValue("@Description", Description)
            dCMD.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("usp_tblLogs_Insert err  " & ex.Message)
        Finally
            dCON.Close()
        End Try
    End Sub
End Class
