' Wraps SQL Server stored procedures for provinces, regions and stations, plus several log, report
' and alarm lookups, as methods of the partial clsDataBase class. Each method builds its own
' SqlConnection and SqlCommand with CommandType.StoredProcedure, so no connection or command state
' is shared between calls. The connection string comes from DatabaseLayer.ConnectionString or from
' m_Connection.ConnectionString, depending on the method. Batch writers run one procedure call per
' DataTable row or array entry. Readers fill a fresh DataSet through a SqlDataAdapter and return a
' named table through a ByRef argument. Failures are reported in different ways: numeric codes, a
' ByRef message, a rethrow or a log line.
Imports System.Data.SqlClient

Partial Public Class clsDataBase
    ''' <summary>
    ''' Calls usp_tblProvinces_Insert once per row of tblProvince on one open connection, so each
    ''' row needs ProvinceName, ProvinceID, ProvinceCode and ProvinceName_Farsi columns. If reading
    ''' a row throws, the outer Catch returns 2 after the Finally closes the connection. A failing
    ''' ExecuteNonQuery only records its message in err, and the loop moves on to the next row. In
    ''' that case the return value is still 0. An empty table runs nothing and returns 0.
    ''' </summary>
    Public Function usp_tblProvinces_Insert(ByRef tblProvince As DataTable, ByRef err As String)
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim sqlConn As New SqlClient.SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        ' Open runs before the Try, so a failure to connect reaches the caller instead of
        ' producing return code 2.
        sqlConn.Open()
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure

        Try
            sqlCmd.CommandText = "usp_tblProvinces_Insert"
            For i = 0 To tblProvince.Rows.Count - 1
                ' The same SqlCommand is reused for every row, so its parameters must be cleared
                ' each pass or the second row would add duplicate parameter names.
                sqlCmd.Parameters.Clear()
                sqlCmd.Parameters.AddWithValue("@ProvinceName", tblProvince.Rows(i).Item("ProvinceName"))
                ' CInt throws on DBNull or non-numeric text, which ends the whole batch with
                ' return code 2, including the rows not yet sent.
                sqlCmd.Parameters.AddWithValue("@ProvinceID", CInt(tblProvince.Rows(i).Item("ProvinceID")))
                sqlCmd.Parameters.AddWithValue("@ProvinceCode", tblProvince.Rows(i).Item("ProvinceCode"))
                sqlCmd.Parameters.AddWithValue("@ProvinceName_Farsi", tblProvince.Rows(i).Item("ProvinceName_Farsi"))
                Try
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' err is replaced rather than appended. If rows 1 and 3 both fail, only the
                    ' message from row 3 remains.
                    err = "ERROR: " & ex.Message
                End Try
            Next
        Catch ex As Exception
            Return 2
        Finally
            sqlConn.Close()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Runs usp_tblStations_UpdateRegionID once with the given RegionID and ProvinceCode.
    ''' Exceptions from the execution are caught and dropped, so only a failure of Open, which runs
    ''' before the Try, reaches the caller.
    ''' </summary>
    Public Function usp_tblStations_UpdateRegionID(ByVal RegionID As Long, ByVal ProvinceCode As String)
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim sqlConn As New SqlClient.SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlConn.Open()
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure

        Try
            sqlCmd.CommandText = "usp_tblStations_UpdateRegionID"
            sqlCmd.Parameters.Clear()
            sqlCmd.Parameters.AddWithValue("@RegionID", RegionID)
            sqlCmd.Parameters.AddWithValue("@ProvinceCode", ProvinceCode)
            Try
                sqlCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        Finally
            sqlConn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Inserts one station from the first row of tblStation through
    ''' dbo.usp_tblStations_InsertforOTherProvince and returns the procedure's first column of the
    ''' first result row as a Long. Only Rows(0) is read, and an empty table throws inside the Try.
    ''' On failure the error text is appended to ErrorLog and the function ends without assigning a
    ''' result, so the Long return is 0.
    ''' </summary>
    Public Function InSertInToTblStation(ByVal tblStation As DataTable, ByRef ErrorLog As String) As Long

        Dim sqlConn As New SqlConnection
        Try
            sqlConn.ConnectionString = m_Connection.ConnectionString
            Dim myCMD As New SqlCommand
            myCMD.Connection = sqlConn
            myCMD.CommandType = CommandType.StoredProcedure
            ' A CommandTimeout of 0 removes the client-side time limit, so the call waits as long
            ' as the server takes.
            myCMD.CommandTimeout = 0
            sqlConn.Open()
            myCMD.CommandText = "dbo.usp_tblStations_InsertforOTherProvince"
            myCMD.Parameters.AddWithValue("@WMOCODE", tblStation.Rows(0).Item("WMOCODE"))

            myCMD.Parameters.AddWithValue("@IKAOCode", tblStation.Rows(0).Item("IKAOCode"))
            myCMD.Parameters.AddWithValue("@StationName", tblStation.Rows(0).Item("StationName"))
            myCMD.Parameters.AddWithValue("@GPSLongitude", tblStation.Rows(0).Item("GPSLongitude"))
            myCMD.Parameters.AddWithValue("@Password", tblStation.Rows(0).Item("Password"))
            myCMD.Parameters.AddWithValue("@GPSLatitude", tblStation.Rows(0).Item("GPSLatitude"))
            myCMD.Parameters.AddWithValue("@GPSHeight", tblStation.Rows(0).Item("GPSHeight"))
            myCMD.Parameters.AddWithValue("@FK_RegionID", tblStation.Rows(0).Item("FK_RegionID"))
            ' The region note is added before the call. The success path below overwrites
            ' ErrorLog, so this note survives only when the insert fails.
            ErrorLog = ErrorLog & "Region is " & tblStation.Rows(0).Item("FK_RegionID")
            myCMD.Parameters.AddWithValue("@FK_TypeOfCommunicationID", tblStation.Rows(0).Item("FK_TypeOfCommunicationID"))
            myCMD.Parameters.AddWithValue("@FK_StationTypeID", tblStation.Rows(0).Item("FK_StationTypeID"))
            myCMD.Parameters.AddWithValue("@Active", tblStation.Rows(0).Item("active"))


            ' ExecuteScalar gives Nothing when no row comes back, and that converts to 0. A DBNull
            ' first column fails the conversion to Long and lands in the Catch.
            Dim myReturnvalue As Long = myCMD.ExecuteScalar()
            ErrorLog = "Inset Done"
            ' The connection is closed here and again in Finally. Closing an already closed
            ' SqlConnection has no effect.
            sqlConn.Close()
            Return myReturnvalue
        Catch ex As Exception
            ErrorLog = ErrorLog & "Inset Error " & ex.Message
        Finally
            sqlConn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Follows the same steps as the insert method but calls
    ''' dbo.usp_tblStations_updateforOTherProvince. It sends no FK_RegionID, so this method passes
    ''' no region value. Only Rows(0) is read, and on success ErrorLog is set to a fixed message.
    ''' </summary>
    Public Function updateTblStation(ByVal tblStation As DataTable, ByRef ErrorLog As String) As Long

        Dim sqlConn As New SqlConnection
        Try
            sqlConn.ConnectionString = m_Connection.ConnectionString
            Dim myCMD As New SqlCommand
            myCMD.Connection = sqlConn
            myCMD.CommandType = CommandType.StoredProcedure
            myCMD.CommandTimeout = 0
            sqlConn.Open()
            myCMD.CommandText = "dbo.usp_tblStations_updateforOTherProvince"
            myCMD.Parameters.AddWithValue("@WMOCODE", tblStation.Rows(0).Item("WMOCODE"))

            myCMD.Parameters.AddWithValue("@IKAOCode", tblStation.Rows(0).Item("IKAOCode"))
            myCMD.Parameters.AddWithValue("@StationName", tblStation.Rows(0).Item("StationName"))
            myCMD.Parameters.AddWithValue("@GPSLongitude", tblStation.Rows(0).Item("GPSLongitude"))
            myCMD.Parameters.AddWithValue("@Password", tblStation.Rows(0).Item("Password"))
            myCMD.Parameters.AddWithValue("@GPSLatitude", tblStation.Rows(0).Item("GPSLatitude"))
            myCMD.Parameters.AddWithValue("@GPSHeight", tblStation.Rows(0).Item("GPSHeight"))
            myCMD.Parameters.AddWithValue("@FK_TypeOfCommunicationID", tblStation.Rows(0).Item("FK_TypeOfCommunicationID"))
            myCMD.Parameters.AddWithValue("@FK_StationTypeID", tblStation.Rows(0).Item("FK_StationTypeID"))
            myCMD.Parameters.AddWithValue("@Active", tblStation.Rows(0).Item("active"))


            Dim myReturnvalue As Long = myCMD.ExecuteScalar()
            ErrorLog = "update Done"
            sqlConn.Close()
            Return myReturnvalue
        Catch ex As Exception
            ' The failure text is appended to whatever ErrorLog already held. The function then
            ' returns 0 because its Long result was never assigned.
            ErrorLog = ErrorLog & "update Error " & ex.Message
        Finally
            sqlConn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Open and Fill have no Catch, so connection and query errors reach the caller. Tables()
    ''' returns Nothing for a missing name rather than throwing.
    ''' </summary>
    Public Sub usp_tblRegions_SelectAllforActiveStation(ByRef tblRegion As DataTable)
        Dim sqlCmd As SqlCommand
        Dim sqlConn As New SqlClient.SqlConnection
        Dim sqlDA As SqlDataAdapter
        Dim myds As DataSet
        sqlCmd = New SqlClient.SqlCommand()
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd.Connection = sqlConn
        sqlConn.Open()
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "usp_tblRegions_SelectAllforActiveStation"
        myds = New DataSet
        sqlDA = New SqlDataAdapter

        sqlDA.SelectCommand = sqlCmd
        ' The connection is already open, so Fill leaves it open afterwards. The Finally close is
        ' what releases it.
        Try
            sqlDA.Fill(myds, "tblRegion")
        Finally
            sqlConn.Close()
        End Try
        Try
            tblRegion = myds.Tables("tblRegion")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Fetches every row from usp_tblRegions_SelectAll into a table named tblRegion in a new
    ''' DataSet and hands that table back through the ByRef argument. Database errors pass to the
    ''' caller once the Finally has closed the connection.
    ''' </summary>
    Public Sub usp_tblRegions_SelectAll(ByRef tblRegion As DataTable)
        Dim sqlCmd As SqlCommand
        Dim sqlConn As New SqlClient.SqlConnection
        Dim sqlDA As SqlDataAdapter
        Dim myds As DataSet
        sqlCmd = New SqlClient.SqlCommand()
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd.Connection = sqlConn
        sqlConn.Open()
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "usp_tblRegions_SelectAll"
        myds = New DataSet
        sqlDA = New SqlDataAdapter

        sqlDA.SelectCommand = sqlCmd
        Try
            sqlDA.Fill(myds, "tblRegion")
        Finally
            sqlConn.Close()
        End Try
        Try
            ' A new DataSet is made on each call, so the returned table holds only this call's
            ' rows and is separate from any table returned earlier.
            tblRegion = myds.Tables("tblRegion")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The command carries no parameters, so this method sends nothing to select a province. It has
    ''' the same fill and close sequence as the other region readers.
    ''' </summary>
    Public Sub usp_tblRegions_SelectbyActiveStationAndProvinceName(ByRef tblRegion As DataTable)
        Dim sqlCmd As SqlCommand
        Dim sqlConn As New SqlClient.SqlConnection
        Dim sqlDA As SqlDataAdapter
        Dim myds As DataSet
        sqlCmd = New SqlClient.SqlCommand()
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd.Connection = sqlConn
        sqlConn.Open()
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "usp_tblRegions_SelectbyActiveStationAndProvinceName"
        myds = New DataSet
        sqlDA = New SqlDataAdapter

        sqlDA.SelectCommand = sqlCmd
        Try
            sqlDA.Fill(myds, "tblRegion")
        Finally
            sqlConn.Close()
        End Try
        Try
            tblRegion = myds.Tables("tblRegion")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Loads the rows for ProvinceID from usp_tblProvinces_SelectRow, using m_Connection's
    ''' connection string and no command timeout. tblProvince is assigned only after Fill succeeds.
    ''' Any exception leaves tblProvince unchanged and reaches the caller after the connection
    ''' closes.
    ''' </summary>
    Public Function usp_tblProvinces_SelectRow(ByVal ProvinceID As Long, ByRef tblProvince As DataTable)
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim sqlDA As New SqlDataAdapter
        Dim dt As New DataSet
        Dim sqlConn As New SqlClient.SqlConnection
        sqlConn.ConnectionString = m_Connection.ConnectionString
        sqlCmd.Connection = sqlConn
        sqlConn.Open()
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "usp_tblProvinces_SelectRow"
        sqlCmd.Parameters.AddWithValue("@ProvinceID", ProvinceID)
        sqlCmd.CommandTimeout = 0
        sqlDA.SelectCommand = sqlCmd
        Try
            sqlDA.Fill(dt, "tblProvince")
            tblProvince = dt.Tables("tblProvince")
        Finally
            sqlConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs usp_tblProvinces_InsertProvinceFarsiFeild once with no parameters. An execution error
    ''' is written to err while the return value stays 0, so callers must check err to detect
    ''' failure.
    ''' </summary>
    Public Function usp_tblProvinces_InsertProvinceFarsiFeild(ByRef err As String)
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim sqlConn As New SqlClient.SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlConn.Open()
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure


        Try
            sqlCmd.CommandText = "usp_tblProvinces_InsertProvinceFarsiFeild"
            Try
                sqlCmd.ExecuteNonQuery()
            Catch ex As Exception
                err = "ERROR: " & ex.Message
            End Try
        Catch ex As Exception
        Finally
            sqlConn.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns the RegionID of the first row from usp_tblRegions_SelectAll_ByProvincecode for the
    ''' given code. For example, if the procedure returns rows with RegionID 7 and 9, the result is
    ''' 7. Fill errors are not caught and reach the caller.
    ''' </summary>
    Public Function GetRegionCodeBProvinceCode(ByVal Code As String) As Integer
        Dim RegionCode As Integer = 0
        Dim sqlDA As SqlDataAdapter
        Dim myds As DataSet
        Dim sqlCmd As SqlCommand
        Dim sqlConn As SqlConnection
        sqlConn = New SqlClient.SqlConnection
        sqlCmd = New SqlClient.SqlCommand()
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlCmd.Connection = sqlConn
        sqlConn.Open()
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "usp_tblRegions_SelectAll_ByProvincecode"

        myds = New DataSet
        sqlDA = New SqlDataAdapter
        sqlDA.SelectCommand = sqlCmd

        ' The parameter can be added after the adapter takes the command, because it is read only
        ' when Fill executes.
        sqlCmd.Parameters.AddWithValue("@ProvinceCode", Code)

        Try
            sqlDA.Fill(myds, "tblRegion")
        Finally
            sqlConn.Close()
        End Try
        Try
            ' An empty result, a missing column or a DBNull value throws and gives 0. CLng
            ' produces a Long that is then narrowed to Integer, so a RegionID above 2147483647
            ' overflows and also gives 0.
            RegionCode = CLng(myds.Tables(0).Rows(0).Item("RegionID"))
        Catch ex As Exception
            RegionCode = 0
        End Try
        Return RegionCode
    End Function
    ''' <summary>
    ''' Reports whether usp_GetStationNameByWMOCODEFOrOtherProvince returns a scalar for the given
    ''' WMO code.
    ''' </summary>
    Public Function IsExistStationWMOCODE(ByVal WMOCODE As String) As Boolean
        Dim myConn As New SqlConnection
        Try
            Dim mycmd As New SqlCommand
            myConn.ConnectionString = m_Connection.ConnectionString
            mycmd.Connection = myConn
            myConn.Open()

            mycmd.CommandType = CommandType.StoredProcedure
            Dim myreturn As Boolean = False
            mycmd.CommandTimeout = 0
            mycmd.CommandText = "usp_GetStationNameByWMOCODEFOrOtherProvince"
            mycmd.Parameters.AddWithValue("@WMOCODE", WMOCODE)

            ' A null scalar (no matching row) gives False. An exception is passed on to the caller,
            ' so a failure is not reported as "not found".
            If mycmd.ExecuteScalar() Is Nothing Then
                myreturn = False
            Else
                ' DBNull.Value is not Nothing, so a matching row whose first column is NULL still
                ' counts as existing.
                myreturn = True

            End If
            myConn.Close()
            Return myreturn
        Catch ex As Exception
            ' Throw with no argument keeps the original stack trace, and the Finally still closes
            ' the connection.
            Throw
        Finally
            myConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Calls usp_tblRegions_UpdateByProvinceCode once per entry in RegionName, each time with the
    ''' same ProvinceCode. A three-entry array gives three calls. A failing call overwrites err and
    ''' the loop continues. A Nothing array throws on Length inside the outer Try, where the
    ''' exception is dropped after the connection closes.
    ''' </summary>
    Public Function usp_tblRegions_UpdateByProvinceCode(ByVal ProvinceCode As String, ByVal RegionName() As String, ByRef err As String)
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim sqlConn As New SqlClient.SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlConn.Open()
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure


        Try
            sqlCmd.CommandText = "usp_tblRegions_UpdateByProvinceCode"
            For i = 0 To RegionName.Length - 1
                sqlCmd.Parameters.Clear()
                sqlCmd.Parameters.AddWithValue("@ProvinceCode", ProvinceCode)
                sqlCmd.Parameters.AddWithValue("@RegionName", RegionName(i))
                Try
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                    err = "ERROR: " & ex.Message
                End Try
            Next
        Catch ex As Exception

        Finally
            sqlConn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Follows the province insert loop but calls usp_tblProvinces_Update. It makes one call per
    ''' row with the same four columns, and err keeps only the latest per-row failure. It returns 2
    ''' when reading a row throws and 0 otherwise.
    ''' </summary>
    Public Function usp_tblProvinces_Update(ByRef tblProvince As DataTable, ByRef err As String)
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim sqlConn As New SqlClient.SqlConnection

        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        sqlConn.Open()
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure

        Try
            sqlCmd.CommandText = "usp_tblProvinces_Update"
            For i = 0 To tblProvince.Rows.Count - 1
                sqlCmd.Parameters.Clear()

                sqlCmd.Parameters.AddWithValue("@ProvinceName", tblProvince.Rows(i).Item("ProvinceName"))

                sqlCmd.Parameters.AddWithValue("@ProvinceID", CInt(tblProvince.Rows(i).Item("ProvinceID")))
                sqlCmd.Parameters.AddWithValue("@ProvinceCode", tblProvince.Rows(i).Item("ProvinceCode"))
                sqlCmd.Parameters.AddWithValue("@ProvinceName_Farsi", tblProvince.Rows(i).Item("ProvinceName_Farsi"))

                Try
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                    err = "ERROR: " & ex.Message
                End Try
            Next
        Catch ex As Exception
            Return 2
        Finally
            sqlConn.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Fills tblSensors with log rows for one station code and file type between two date-time
    ''' strings, then returns 0. It returns 3 on any error and leaves tblSensors as it was. The
    ''' connection is never opened here, so Fill opens and closes it by itself.
    ''' </summary>
    Public Function usp_tblSendAndReceiveLogs_SelectAll_BYFiletype(ByRef tblSensors As DataTable, ByVal Wmocode As Integer, ByVal Filetype As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim sqlDA As New SqlDataAdapter
        Dim myDs As New DataSet
        Dim sqlConn As SqlClient.SqlConnection
        sqlConn = New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblSendAndReceiveLogs_SelectAll_BYFiletype"
            sqlCmd.Parameters.AddWithValue("@Filetype", Filetype)
            sqlCmd.Parameters.AddWithValue("@Wmocode", Wmocode)
            ' The range bounds are sent as text, so their format must be one that the procedure's
            ' parameters accept.
            sqlCmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            sqlCmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            sqlCmd.CommandTimeout = 0
            Try
                myDs.Tables("usp_tblSendAndReceiveLogs_SelectAll_BYFiletype").Clear()
            Catch ex As Exception

            End Try

            sqlDA.Fill(myDs, "usp_tblSendAndReceiveLogs_SelectAll_BYFiletype")
            tblSensors = myDs.Tables("usp_tblSendAndReceiveLogs_SelectAll_BYFiletype")
        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function
    Public Function usp_tblReports_Select_Synop_BYDay(ByRef tblSensors As DataTable, ByVal Wmocode As Integer, ByVal DateTimes As String)
        Dim sqlDA As New SqlDataAdapter
        Dim myDs As New DataSet
        Dim sqlConn As SqlClient.SqlConnection
        sqlConn = New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblReports_Select_Synop_BYDay"

            sqlCmd.Parameters.AddWithValue("@Wmocode", Wmocode)
            sqlCmd.Parameters.AddWithValue("@datetime", DateTimes)
            sqlCmd.CommandTimeout = 0
            Try
                myDs.Tables("usp_tblReports_Select_Synop_BYDay").Clear()
            Catch ex As Exception

            End Try

            sqlDA.Fill(myDs, "usp_tblReports_Select_Synop_BYDay")
            tblSensors = myDs.Tables("usp_tblReports_Select_Synop_BYDay")
        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Unlike the other report readers, this one receives the range as Date values, so AddWithValue
    ''' sends typed date-time parameters rather than text. It returns 0 on success or 3 on failure,
    ''' and leaves tblSensors untouched on failure.
    ''' </summary>
    Public Function usp_tblBufferSynop_SelectByUser(ByRef tblSensors As DataTable, ByVal Username As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date)
        Dim sqlDA As New SqlDataAdapter
        Dim myDs As New DataSet
        Dim sqlConn As SqlClient.SqlConnection
        sqlConn = New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblBufferSynop_SelectByUser"
            sqlCmd.Parameters.AddWithValue("@Username", Username)
            sqlCmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            sqlCmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            sqlCmd.CommandTimeout = 0
            Try
                myDs.Tables("usp_tblBufferSynop_SelectByUser").Clear()
            Catch ex As Exception

            End Try

            sqlDA.Fill(myDs, "usp_tblBufferSynop_SelectByUser")
            tblSensors = myDs.Tables("usp_tblBufferSynop_SelectByUser")
        Catch ex As Exception
            Return 3
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' Reads alarm types matching AlarmName into a table named tblAlarms_select. This is the only
    ''' reader here that writes its error through mduMain.WriteLog, prefixed with the method name,
    ''' before it returns 3. It keeps the default command timeout.
    ''' </summary>
    Public Function tblAlarmTypes_select(ByRef tblSensors As DataTable, ByVal AlarmName As String)
        Dim sqlDA As New SqlDataAdapter
        Dim myDs As New DataSet
        Dim sqlConn As SqlClient.SqlConnection
        sqlConn = New SqlConnection
        sqlConn.ConnectionString = DatabaseLayer.ConnectionString
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = sqlConn
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlDA.SelectCommand = sqlCmd
        Try
            sqlCmd.CommandText = "usp_tblAlarmTypes_Select"
            sqlCmd.Parameters.AddWithValue("@AlarmName", AlarmName)
            Try
                myDs.Tables("tblAlarms_select").Clear()
            Catch ex As Exception

            End Try

            sqlDA.Fill(myDs, "tblAlarms_select")
            tblSensors = myDs.Tables("tblAlarms_select")
        Catch ex As Exception
            mduMain.WriteLog("tblAlarmTypes_select*   " & ex.Message())
            Return 3
        End Try
        Return 0

    End Function
End Class
