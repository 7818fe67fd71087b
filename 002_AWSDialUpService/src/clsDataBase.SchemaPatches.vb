Imports System.Data.SqlClient
Partial Public Class clsDataBase

#Region "Patch 001: ID format"

    ''' <summary>
    ''' Widens the FRC and sampling ID columns for the longer IDs. Errors are logged and passed on,
    ''' so the caller can show the step as failed.
    ''' </summary>
    Public Sub usp_ChangeIDType()
        Dim cmd As New SqlCommand()
        Dim conn As New SqlConnection()
        conn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_ChangeIDType"
        cmd.CommandTimeout = 0
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("usp_ChangeIDType err  " & ex.Message)
            Throw
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The logger modules of the station given by wmocode. Errors are logged and passed on.
    ''' </summary>
    Public Function usp_tblLoggerModules_SelectAll(ByRef tblSensors As DataTable, ByVal wmocode As String)
        Dim Com As New SqlCommand
        Dim conn As New SqlConnection
        Dim adp As New SqlDataAdapter
        Dim ds As New DataSet
        conn.ConnectionString = m_Connection.ConnectionString
        Com.Connection = conn
        Com.CommandType = CommandType.StoredProcedure
        adp.SelectCommand = Com
        Try
            Com.Parameters.AddWithValue("@WMOCode", wmocode)
            Com.CommandText = "usp_tblLoggerModules_SelectAll"
            Com.CommandTimeout = 0
            adp.Fill(ds, "usp_tblLoggerModules_SelectAll")
            tblSensors = ds.Tables("usp_tblLoggerModules_SelectAll")
        Catch ex As Exception
            WriteLog("usp_tblLoggerModules_SelectAll err  " & ex.Message)
            Throw
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Gives a logger module a new ID; the sensors joined to it follow. Errors are logged and
    ''' passed on.
    ''' </summary>
    Public Sub usp_tblLoggerModules_Update_ID(ByVal LoggerModuleID As String, ByVal NewLoggerModuleID As String)
        Dim cmd As New SqlCommand()
        Dim conn As New SqlConnection()
        conn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblLoggerModules_Update_ID"
        cmd.Parameters.AddWithValue("@LoggerModuleID", LoggerModuleID)
        cmd.Parameters.AddWithValue("@NewLoggerModuleID", NewLoggerModuleID)
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("usp_tblLoggerModules_Update_ID err  " & ex.Message)
            Throw
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Gives a sensor-to-module link a new ID. Errors are logged and passed on.
    ''' </summary>
    Public Sub usp_tblJoinSensorType_LoggerModule_Update_ID(ByVal JoinSensorType_LoggerModuleID As String, ByVal NewJoinSensorType_LoggerModuleID As String)
        Dim cmd As New SqlCommand()
        Dim conn As New SqlConnection()
        conn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_Update_ID"
        cmd.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", JoinSensorType_LoggerModuleID)
        cmd.Parameters.AddWithValue("@NewJoinSensorType_LoggerModuleID", NewJoinSensorType_LoggerModuleID)
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("usp_tblJoinSensorType_LoggerModule_Update_ID err  " & ex.Message)
            Throw
        Finally
            conn.Close()
        End Try
    End Sub

#End Region

#Region "Patch 002: ext_module, Is_Sent"

    ''' <summary>
    ''' Runs one schema statement. The SqlException is passed on as it is, so the caller can tell
    ''' an earlier run by SQL Server's message.
    ''' </summary>
    Private Sub ExecuteSchemaChange(ByVal Name As String, ByVal Sql As String)
        Dim cmd As New SqlCommand()
        Dim conn As New SqlConnection()
        conn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.Text
        cmd.CommandText = Sql
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog(Name & " err  " & ex.Message)
            Throw
        Finally
            conn.Close()
        End Try
    End Sub

    Public Sub changeTblmodulefiled()
        ExecuteSchemaChange("changeTblmodulefiled", "ALTER TABLE tblLoggerModules ADD Ext_Module bit NULL")
    End Sub

    Public Sub changeTblDailyfiled()
        ExecuteSchemaChange("changeTblDailyfiled", "ALTER TABLE tblDaily ADD Is_Sent bit NULL")
    End Sub

    Public Sub changeTblDailyfiled_default()
        ExecuteSchemaChange("changeTblDailyfiled_default", "ALTER TABLE tblDaily ADD CONSTRAINT DF_tblDaily_Is_Sent DEFAULT 0 FOR Is_Sent")
    End Sub

    ''' <summary>
    ''' Marks every logger module as not external. Errors are logged and passed on.
    ''' </summary>
    Public Sub usp_tblLoggerModules_Update_Ext()
        Dim cmd As New SqlCommand()
        Dim conn As New SqlConnection()
        conn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = conn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblLoggerModules_Update_Ext"
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("usp_tblLoggerModules_Update_Ext err  " & ex.Message)
            Throw
        Finally
            conn.Close()
        End Try
    End Sub

#End Region

End Class
