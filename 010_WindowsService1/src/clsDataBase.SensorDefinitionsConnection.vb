' Moves station, sensor, formula, sampling and alarm data between DataTables and SQL Server stored
' procedures for the partial class clsDataBase. Write methods open one connection, reuse one
' stored-procedure command, refill its parameters for each DataTable row and stop at the first
' failing row with 1, or return 0 after all rows. Earlier rows stay written because there is no
' transaction. Read methods bind a command to a SqlDataAdapter, fill a new DataSet and hand the
' named table back through a ByRef argument, returning 2 on failure and 0 on success. Most members
' take DatabaseLayer.ConnectionString, while the group and station checks and the connection
' properties go through m_Connection or m_CON.
Imports System.Data.SqlClient
Partial Public Class clsDataBase


#Region "Methods"

#Region "Sensors defintion "
    ''' <summary>
    ''' Runs usp_SensorDefenition once per row, in row order, taking nine parameters from columns of
    ''' the same names. For example, with three rows where the second fails, row 0 is written, 1 is
    ''' returned, and row 2 is never sent. An empty table skips the loop and returns 0. An exception
    ''' from opening the connection is outside the Try and reaches the caller.
    ''' </summary>
    Public Function Save_Sensors_Of_Station(ByVal tblSensors As DataTable) As Long
        Dim cmd As New SqlClient.SqlCommand
        Using con As New SqlClient.SqlConnection

        con.ConnectionString = DatabaseLayer.ConnectionString
        con.Open()
        cmd.Connection = con

        cmd.CommandType = CommandType.StoredProcedure

        For i As Integer = 0 To tblSensors.Rows.Count - 1
            With tblSensors.Rows(i)
                Try
                    cmd.CommandText = "usp_SensorDefenition"
                    ' The same command object is reused for every row, so the previous row's
                    ' parameters must be removed first. Otherwise each name would be added a
                    ' second time.
                    cmd.Parameters.Clear()


                    ' A missing column throws inside the Try and ends the whole batch with 1.
                    ' DBNull cells are sent as DBNull, and AddWithValue infers each SQL type from
                    ' the cell's .NET type.
                    cmd.Parameters.AddWithValue("@SensorLocalMinValue", tblSensors.Rows(i)("SensorLocalMinValue"))
                    cmd.Parameters.AddWithValue("@SensorLocalMaxValue", tblSensors.Rows(i)("SensorLocalMaxValue"))
                    cmd.Parameters.AddWithValue("@SensorValue", tblSensors.Rows(i)("SensorValue"))
                    cmd.Parameters.AddWithValue("@IsSendingAlarm", tblSensors.Rows(i)("IsSendingAlarm"))
                    cmd.Parameters.AddWithValue("@LastValueUpdatedDateTime", tblSensors.Rows(i)("LastValueUpdatedDateTime"))
                    cmd.Parameters.AddWithValue("@SensorTypeName", tblSensors.Rows(i)("SensorTypeName"))
                    cmd.Parameters.AddWithValue("@FK_LoggerModuleID", tblSensors.Rows(i)("FK_LoggerModuleID"))
                    cmd.Parameters.AddWithValue("@ChannelName", tblSensors.Rows(i)("ChannelName"))
                    cmd.Parameters.AddWithValue("@SensorAliasName", tblSensors.Rows(i)("SensorAliasName"))


                    cmd.ExecuteNonQuery()
                Catch ex As System.Exception
                    ' Returning from inside the Using block still disposes the connection.
                    Return 1
                End Try
            End With

        Next

        Return 0
        End Using

    End Function
    ''' <summary>
    ''' Calls the same procedure as Save_Sensors_Of_Station but reads differently named source
    ''' columns: min, max, value and SenaliasName. It also sends IsSendingAlarm as True for every
    ''' row, whatever the table holds.
    ''' </summary>
    Public Function Save_Sensors_Of_Station_arithmatic(ByVal tblSensors As DataTable) As Long
        Dim cmd As New SqlClient.SqlCommand
        Using con As New SqlClient.SqlConnection

        con.ConnectionString = DatabaseLayer.ConnectionString
        con.Open()
        cmd.Connection = con

        cmd.CommandType = CommandType.StoredProcedure

        For i As Integer = 0 To tblSensors.Rows.Count - 1
            With tblSensors.Rows(i)
                Try
                    cmd.CommandText = "usp_SensorDefenition"
                    cmd.Parameters.Clear()

                    cmd.Parameters.AddWithValue("@SensorLocalMinValue", tblSensors.Rows(i)("min"))
                    cmd.Parameters.AddWithValue("@SensorLocalMaxValue", tblSensors.Rows(i)("max"))
                    cmd.Parameters.AddWithValue("@SensorValue", tblSensors.Rows(i)("value"))
                    ' This is a constant, so the row has no column for it.
                    cmd.Parameters.AddWithValue("@IsSendingAlarm", True)
                    cmd.Parameters.AddWithValue("@LastValueUpdatedDateTime", tblSensors.Rows(i)("LastValueUpdatedDateTime"))
                    cmd.Parameters.AddWithValue("@SensorTypeName", tblSensors.Rows(i)("SensorTypeName"))
                    cmd.Parameters.AddWithValue("@FK_LoggerModuleID", tblSensors.Rows(i)("FK_LoggerModuleID"))
                    cmd.Parameters.AddWithValue("@ChannelName", tblSensors.Rows(i)("ChannelName"))
                    cmd.Parameters.AddWithValue("@SensorAliasName", tblSensors.Rows(i)("SenaliasName"))


                    cmd.ExecuteNonQuery()

                Catch ex As System.Exception
                    Return 1
                End Try
            End With

        Next

        Return 0
        End Using
    End Function
    ''' <summary>
    ''' Runs usp_TblSavedFormula_Insert per row with only the Name and FormulaContent columns. Other
    ''' columns are ignored, and failure and partial-write behaviour match the sensor save methods.
    ''' </summary>
    Public Function Save_Formula_insert(ByVal tblSensors As DataTable) As Long
        Dim cmd As New SqlClient.SqlCommand
        Using con As New SqlClient.SqlConnection

        con.ConnectionString = DatabaseLayer.ConnectionString
        con.Open()
        cmd.Connection = con

        cmd.CommandType = CommandType.StoredProcedure

        For i As Integer = 0 To tblSensors.Rows.Count - 1
            With tblSensors.Rows(i)
                Try
                    cmd.CommandText = "usp_TblSavedFormula_Insert"
                    cmd.Parameters.Clear()

                    cmd.Parameters.AddWithValue("@Name", tblSensors.Rows(i)("Name"))
                    cmd.Parameters.AddWithValue("@FormulaContent", tblSensors.Rows(i)("FormulaContent"))


                    cmd.ExecuteNonQuery()

                Catch ex As System.Exception
                    Return 1
                End Try
            End With

        Next

        Return 0
        End Using
    End Function
    ''' <summary>
    ''' Updates existing sensors row by row and sends only five columns, with
    ''' JoinSensorType_LoggerModuleID as the key. A missing key column ends the batch with 1.
    ''' </summary>
    Public Function Update_Sensors_Definition(ByVal tblSensors As DataTable) As Long
        Dim cmd As New SqlClient.SqlCommand
        Using con As New SqlClient.SqlConnection

        con.ConnectionString = DatabaseLayer.ConnectionString
        con.Open()
        cmd.Connection = con

        cmd.CommandType = CommandType.StoredProcedure
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            With tblSensors.Rows(i)
                Try
                    '' update sensors by joinsensorType_LoggerModuleID instead of sensoraliasname 
                    ''due to overwriting the sensors that have same sensor name and different values 
                    cmd.CommandText = "usp_UpdateSensorsByJoinSensorType_LoggerModuleID"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", tblSensors.Rows(i)("JoinSensorType_LoggerModuleID"))
                    cmd.Parameters.AddWithValue("@SensorAliasName", tblSensors.Rows(i)("SensorAliasName"))
                    cmd.Parameters.AddWithValue("@SensorLocalMinValue", tblSensors.Rows(i)("SensorLocalMinValue"))
                    cmd.Parameters.AddWithValue("@SensorLocalMaxValue", tblSensors.Rows(i)("SensorLocalMaxValue"))
                    cmd.Parameters.AddWithValue("@SensorTypeName", tblSensors.Rows(i)("SensorTypeName"))
                    cmd.ExecuteNonQuery()
                Catch ex As System.Exception
                    Return 1
                End Try
            End With
        Next
        Return 0
        End Using
    End Function
    ''' <summary>
    ''' Returns the ExecuteScalar result as an Integer. When the procedure yields no row,
    ''' ExecuteScalar gives Nothing and Convert turns it into 0, so 0 means both "not found" and an
    ''' ID of zero.
    ''' </summary>
    Private Function GetSensortypeIDByName(ByVal SensorName As String) As Integer
        Dim cmd As SqlCommand
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        cmd = New SqlCommand
        cmd.Connection = cnn
        cnn.Open()
        cmd.CommandType = CommandType.StoredProcedure
        Dim SensorTypeID As Integer = 0
        cmd.CommandText = "usp_tblSensorTypes_SelectIDByName"
        cmd.Parameters.AddWithValue("@Name", SensorName)
        ' The value goes through UInt32 before being stored in an Integer. A DBNull result throws
        ' InvalidCastException, a negative one throws in Convert, and one above Integer.MaxValue
        ' overflows on assignment.
        SensorTypeID = Convert.ToUInt32(cmd.ExecuteScalar())
        cnn.Close()
        Return SensorTypeID
    End Function
    ''' <summary>
    ''' Writes new sensor values keyed by JoinSensorType_LoggerModuleID and uses the caller's
    ''' timestamp for every row. For example, passing Now stamps all rows with that same instant,
    ''' even if the batch takes several seconds. The first failure is logged with the procedure name
    ''' and ends the batch with 1.
    ''' </summary>
    Public Function Update_Value_Of_Sensors(ByVal tblSensors As DataTable, ByVal LastValueUpdatedDateTime As Date) As Long

        Dim da As New SqlDataAdapter
        Using cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        cnn.Open()
        Dim ds As New DataSet

        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd
        For i As Integer = 0 To tblSensors.Rows.Count - 1
            With tblSensors.Rows(i)
                Try
                    cmd.Parameters.Clear()
                    cmd.CommandText = "usp_UpdateValueOfSensorsByJoinSensorType_LoggerModuleID"

                    cmd.Parameters.AddWithValue("@JoinSensorType_LoggerModuleID", .Item("JoinSensorType_LoggerModuleID"))
                    cmd.Parameters.AddWithValue("@SensorValue", .Item("SensorValue"))
                    ' Comes from the argument, not from the row, so the table only needs the key
                    ' and SensorValue columns.
                    cmd.Parameters.AddWithValue("@LastValueUpdatedDateTime", LastValueUpdatedDateTime)
                    cmd.ExecuteNonQuery()
                Catch ex As System.Exception
                    ' The log entry carries only the exception message, not which row failed.
                    mduMain.WriteLog("usp_UpdateValueOfSensorsByJoinSensorType_LoggerModuleID:" + ex.Message)
                    Return 1
                End Try
            End With
        Next
        Return 0
        End Using
    End Function
    ''' <summary>
    ''' Fetches joined sensor rows for one station code. The return type is Single, but the only
    ''' values are 0 and 2. On failure, tblSensors is left as the caller passed it, because the
    ''' assignment comes after Fill.
    ''' </summary>
    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single

        Dim da As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString

        Dim ds As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode"
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            ' On a freshly created DataSet the named table does not exist yet. Tables(...)
            ' therefore returns Nothing, and the Clear call raises an exception that the empty
            ' Catch absorbs.
            Try
                ds.Tables("tblJoinSensorType_LoggerModule_SelectAll").Clear()
            Catch ex As System.Exception
            End Try
            ' The connection was never opened here. Fill opens a closed connection itself and
            ' closes it again when done, and it creates the named table.
            da.Fill(ds, "tblJoinSensorType_LoggerModule_SelectAll")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SelectAll")
        Catch ex As System.Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' The stored procedure name ends in "Arithmatics" with an s, unlike the method and the table
    ''' name. Search for that spelling when tracing it.
    ''' </summary>
    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_Arithmatic(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single

        Dim da As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString

        Dim ds As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_Arithmatics"
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            Try
                ds.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmatic").Clear()
            Catch ex As System.Exception
            End Try
            da.Fill(ds, "tblJoinSensorType_LoggerModule_SelectAll_Arithmatic")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmatic")
        Catch ex As System.Exception
            Return 2
        End Try
        Return 0
    End Function
    Public Function usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmaticFormul(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senid As Long) As Single

        Dim da As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString

        Dim ds As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmaticFormul"
            cmd.Parameters.AddWithValue("@wmocode", wmocode)
            cmd.Parameters.AddWithValue("@SenID", senid)
            Try
                ds.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmatic").Clear()
            Catch ex As System.Exception
            End Try
            da.Fill(ds, "tblJoinSensorType_LoggerModule_SelectAll_Arithmatic")
            tblSensors = ds.Tables("tblJoinSensorType_LoggerModule_SelectAll_Arithmatic")
        Catch ex As System.Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns sampling rows for one station and sensor alias name within a time range. The start
    ''' and end values are passed as strings, so any conversion to dates depends on the procedure's
    ''' parameter types and the server's parsing rules.
    ''' </summary>
    Public Function tblSamplings_BySensors(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senname As String, ByVal StartDateTime As String, ByVal EndDateTime As String) As Single

        Dim da As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString

        Dim ds As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblSamplings_BySensors"

            cmd.Parameters.AddWithValue("@WMOCode", wmocode)
            cmd.Parameters.AddWithValue("@Senaliasname", senname)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)


            Try
                ds.Tables("tblSamplings_BySensors").Clear()
            Catch ex As System.Exception
            End Try
            da.Fill(ds, "tblSamplings_BySensors")
            tblSensors = ds.Tables("tblSamplings_BySensors")
        Catch ex As System.Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns the rows of usp_tblJoinSensorType_LoggerModule_Select4LastUpdate for one station
    ''' code. It follows the same 0/2 and ByRef pattern as the other readers.
    ''' </summary>
    Public Function GetLastUpdate(ByRef tblSensors As DataTable, ByVal wmocode As String) As Single

        Dim da As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString

        Dim ds As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_Select4LastUpdate"

            cmd.Parameters.AddWithValue("@WMOCode", wmocode)

            Try
                ds.Tables("GetLastUpdate").Clear()
            Catch ex As System.Exception
            End Try
            da.Fill(ds, "GetLastUpdate")
            tblSensors = ds.Tables("GetLastUpdate")
        Catch ex As System.Exception
            Return 2
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Runs usp_tblAlarmTypes_UpdateAll with no parameters. The Finally closes the connection on
    ''' success and also after the Return 1 in the Catch, but a failure in cnn.Open comes before the
    ''' Try and reaches the caller.
    ''' </summary>
    Public Function tblAlarmTypes_UpdateAll() As Long

        Dim da As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        cnn.Open()
        Dim ds As New DataSet

        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "usp_tblAlarmTypes_UpdateAll"

            cmd.ExecuteNonQuery()
        Catch ex As System.Exception
            ' The log tag reads "tblAlarmTypes_Update", not the method name, so search logs for
            ' that text.
            mduMain.WriteLog("tblAlarmTypes_Update:" + ex.Message)
            Return 1
        Finally
            cnn.Close()
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Runs usp_ClearLoggerModulesByWMOCode for one station code and returns 1 on failure, 0 on
    ''' success. The Finally closes the connection on both paths.
    ''' </summary>
    Public Function ClearAllModulesByStation(ByVal WMOCode As String) As Long
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString
        cnn.Open()

        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        Try
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.CommandText = "usp_ClearLoggerModulesByWMOCode"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return 1
        Finally
            cnn.Close()
        End Try
        Return 0
    End Function

#End Region

#Region "Connection"
    ''' <summary>
    ''' The property is untyped, so values move as Object. The getter reads m_Connection, while the
    ''' setter writes m_CON.
    ''' </summary>
    Public Property ConnectionString()
        Get

            Return (m_Connection.ConnectionString)
        End Get
        Set(ByVal value)

            ' Changing the string is refused while m_CON is open, so callers must close it before
            ' assigning.
            If m_CON.State = Data.ConnectionState.Open Then

                Throw New System.Exception("Connection Is open .")

            End If
            m_CON.ConnectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Passes through m_Connection.ServerName as an untyped value.
    ''' </summary>
    Public ReadOnly Property ServerName()
        Get
            Return (m_Connection.ServerName)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Returns True when usp_IsGroupExist yields at least one row, whatever that row contains. The
    ''' Read call only advances the reader and its data is not inspected. This method takes its
    ''' connection string from m_Connection rather than DatabaseLayer.
    ''' </summary>
    Public Function ISGroupExist(ByVal GroupName As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        cnn.ConnectionString = m_Connection.ConnectionString
        cnn.Open()
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_IsGroupExist"
        cmd.Parameters.AddWithValue("@GroupName", GroupName)

        Dim dr As SqlClient.SqlDataReader
        ' If ExecuteReader fails, there is no reader to close, so only the connection is closed
        ' before the bare Throw rethrows the original exception with its stack.
        Try
            dr = cmd.ExecuteReader()
        Catch
            cnn.Close()
            Throw
        End Try
        Try
            If dr.HasRows Then
                dr.Read()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            dr.Close()
            cnn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Like GetLastUpdate but calls the alarm variant of the procedure and sends no station code
    ''' parameter.
    ''' </summary>
    Public Function GetLastUpdateAlarm(ByRef tblSensors As DataTable) As Single

        Dim da As New SqlDataAdapter
        Dim cnn As New SqlConnection
        cnn.ConnectionString = DatabaseLayer.ConnectionString

        Dim ds As New DataSet
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.StoredProcedure

        da.SelectCommand = cmd
        Try

            cmd.CommandText = "usp_tblJoinSensorType_LoggerModule_Select4LastUpdate4Alarm"
            Try
                ds.Tables("GetLastUpdateAlarm").Clear()
            Catch ex As System.Exception
            End Try
            da.Fill(ds, "GetLastUpdateAlarm")
            tblSensors = ds.Tables("GetLastUpdateAlarm")
        Catch ex As System.Exception
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Returns whether usp_GetStationNameByWMOCODE returns anything for the code and name pair.
    ''' ExecuteScalar gives Nothing only when no row comes back. A row whose first column is NULL
    ''' yields DBNull.Value, which is not Nothing, so for example a matching row with a NULL name
    ''' still gives True.
    ''' </summary>
    Public Function IsExistStationWMOCODE(ByVal WMOCODE As String, ByVal StationName As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        cnn.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cnn
        cnn.Open()
        cmd.CommandType = CommandType.StoredProcedure
        Dim res As Boolean = False
        cmd.CommandText = "usp_GetStationNameByWMOCODE"
        cmd.Parameters.AddWithValue("@WMOCODE", WMOCODE)
        cmd.Parameters.AddWithValue("@stationName", StationName)

        ' There is no Catch, so query errors reach the caller, while the Finally still closes the
        ' connection.
        Try
            If cmd.ExecuteScalar() Is Nothing Then
                res = False
            Else
                res = True
            End If
        Finally
            cnn.Close()
        End Try
        Return res
    End Function
#End Region
End Class
