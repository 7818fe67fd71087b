' Reads sensor, pressure, average, min/max and report data from SQL Server stored procedures, and
' inserts, updates or deletes rows for daily records, generated files, regions, provinces and
' alarm definitions. Each read method builds a fresh connection and a stored-procedure command,
' attaches the command to a SqlDataAdapter, fills a new DataSet under a fixed table name and hands
' that table back through a ByRef DataTable. Fill opens and closes the closed connection itself.
' Write methods open the connection explicitly, execute, and close it in a Finally block.
' Connection strings come from DatabaseLayer.ConnectionString, from m_Connection or from the
' registry, so these must be set before calling. Failure handling differs by method: numeric
' status codes, -1 with a WriteLog entry, a silent 0, or the exception passed on to the caller.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class clsDataBase

    ''' <summary>
    ''' Runs usp_tblFRC_Pressure_1_2_3 for one station and sensor alias between two dates, passed as
    ''' strings, and returns the rows through tblSensors. The function has no As clause, so it
    ''' returns an Object: 0 on success, or 3 when any step throws. On failure tblSensors is left as
    ''' the caller passed it.
    ''' </summary>
    Public Function tblFRC_Pressure_1_2_3(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim cmdComand As SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim daAdapter As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        sqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsDataSet As New DataSet
        cmdComand = New SqlClient.SqlCommand
        cmdComand.Connection = sqlConnection
        cmdComand.CommandType = CommandType.StoredProcedure
        daAdapter.SelectCommand = cmdComand
        Try
            cmdComand.CommandText = "usp_tblFRC_Pressure_1_2_3"
            cmdComand.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdComand.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            ' The start and end values go to the procedure as @dt1 and @dt2 in string form, so the
            ' procedure, not this code, decides how they are parsed.
            cmdComand.Parameters.AddWithValue("@dt1", StartDateTime)
            cmdComand.Parameters.AddWithValue("@dt2", EndDateTime)
            Try

                ' Clears any leftover rows under this table name before filling. Any exception
                ' here is swallowed so Fill still runs, including the case where the table does
                ' not exist yet in the new DataSet.
                dsDataSet.Tables("tblFRC_Pressure_1_2_3").Clear()
            Catch ex As Exception

            End Try
            ' Fill creates the DataTable named "tblFRC_Pressure_1_2_3" and builds its columns from
            ' the procedure's result set. Because no Open call precedes it, Fill opens and closes
            ' the connection itself.
            daAdapter.Fill(dsDataSet, "tblFRC_Pressure_1_2_3")
            ' This assignment happens only after a successful Fill, so the caller never receives a
            ' half-built table.
            tblSensors = dsDataSet.Tables("tblFRC_Pressure_1_2_3")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_Report_By_Sensor_with_Pivot_Gusty for a station between two string dates, with no
    ''' sensor filter. It returns 0 or 3 as an Object, the same way tblFRC_Pressure_1_2_3 does.
    ''' </summary>
    Public Function usp_Report_By_Sensor_with_Pivot_Gusty(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim cmdComand As SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim daAdapter As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        sqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsDataSet As New DataSet
        cmdComand = New SqlClient.SqlCommand
        cmdComand.Connection = sqlConnection
        cmdComand.CommandType = CommandType.StoredProcedure
        daAdapter.SelectCommand = cmdComand
        Try
            cmdComand.CommandText = "usp_Report_By_Sensor_with_Pivot_Gusty"
            cmdComand.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' The date parameters here are named @StartDateTime and @EndDateTime, not @dt1/@dt2 as
            ' in the pressure methods. Each name has to match its own procedure.
            cmdComand.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmdComand.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try

                dsDataSet.Tables("usp_Report_By_Sensor_with_Pivot_Gusty").Clear()
            Catch ex As Exception

            End Try
            daAdapter.Fill(dsDataSet, "usp_Report_By_Sensor_with_Pivot_Gusty")
            tblSensors = dsDataSet.Tables("usp_Report_By_Sensor_with_Pivot_Gusty")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same shape as tblFRC_Pressure_1_2_3 but calls the _NoQuality procedure. It reuses the table
    ''' name "tblFRC_Pressure_1_2_3", so callers that look the table up by TableName see the same
    ''' name from either method.
    ''' </summary>
    Public Function tblFRC_Pressure_1_2_3_NoQuality(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim cmdComand As SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim daAdapter As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        sqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsDataSet As New DataSet
        cmdComand = New SqlClient.SqlCommand
        cmdComand.Connection = sqlConnection
        cmdComand.CommandType = CommandType.StoredProcedure
        daAdapter.SelectCommand = cmdComand
        Try
            cmdComand.CommandText = "usp_tblFRC_Pressure_1_2_3_NoQuality"
            cmdComand.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdComand.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            cmdComand.Parameters.AddWithValue("@dt1", StartDateTime)
            cmdComand.Parameters.AddWithValue("@dt2", EndDateTime)
            Try

                dsDataSet.Tables("tblFRC_Pressure_1_2_3").Clear()
            Catch ex As Exception

            End Try
            daAdapter.Fill(dsDataSet, "tblFRC_Pressure_1_2_3")
            tblSensors = dsDataSet.Tables("tblFRC_Pressure_1_2_3")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Fetches the rows joined across sensor type, logger module and important online parameter for
    ''' one station and sensor. It returns 0 on success and 3 on failure, as an Object.
    ''' </summary>
    Public Function tblJoinSensorType_LoggerModule_ImportantOnlineParameter(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String)
        Dim cmdComand As SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        Dim daAdapter As New SqlClient.SqlDataAdapter
        sqlConnection = New SqlClient.SqlConnection
        sqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        Dim dsDataSet As New DataSet
        cmdComand = New SqlClient.SqlCommand
        cmdComand.Connection = sqlConnection
        cmdComand.CommandType = CommandType.StoredProcedure
        daAdapter.SelectCommand = cmdComand
        ' A CommandTimeout of 0 makes ADO.NET wait indefinitely for this query instead of the
        ' default 30 seconds.
        cmdComand.CommandTimeout = 0
        Try
            cmdComand.CommandText = "usp_tblJoinSensorType_LoggerModule_ImportantOnlineParameter"
            cmdComand.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' The sensor alias is sent under the parameter name @SenName, not @SenAliasName, to
            ' match this procedure's signature.
            cmdComand.Parameters.AddWithValue("@SenName", SenAliasName)
            Try

                dsDataSet.Tables("tblJoinSensorType_LoggerModule_ImportantOnlineParameter").Clear()
            Catch ex As Exception

            End Try
            daAdapter.Fill(dsDataSet, "tblJoinSensorType_LoggerModule_ImportantOnlineParameter")
            tblSensors = dsDataSet.Tables("tblJoinSensorType_LoggerModule_ImportantOnlineParameter")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

#Region "تابعی از جدول نود ها وسنسورها ودیتتا ها اضافه شده جهت پارامتر های تایلند"
    ''' <summary>
    '''گرفتن میانگین شگصت برای فرمول
    ''' </summary>
    ''' <param name="tblSensors"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AVG4FORMULA(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senname As String, ByVal dt As Date, ByVal dt2 As Date)
        ' Unlike the string-dated methods above, dt and dt2 arrive as Date, so AddWithValue types
        ' @dt and @dt2 as DateTime. The result lands in a table named "tblAVG4FORMULA", even
        ' though the procedure is usp_tblSamplings_DateTime_TextBoxs.
        Dim daAdapter As New SqlClient.SqlDataAdapter
        Dim cmdComand As SqlClient.SqlCommand
        Dim dsDataSet As New DataSet
        Dim sqlConnection As SqlClient.SqlConnection
        sqlConnection = New SqlClient.SqlConnection
        sqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdComand = New SqlClient.SqlCommand
        cmdComand.Connection = sqlConnection
        cmdComand.CommandType = CommandType.StoredProcedure
        daAdapter.SelectCommand = cmdComand
        Try
            cmdComand.CommandText = "usp_tblSamplings_DateTime_TextBoxs"
            cmdComand.Parameters.AddWithValue("@wmocode", wmocode)
            cmdComand.Parameters.AddWithValue("@senname", senname)
            cmdComand.Parameters.AddWithValue("@dt", dt)
            cmdComand.Parameters.AddWithValue("@dt2", dt2)
            ' The unlimited timeout is set after the parameters but before Fill, which is all that
            ' matters for it to take effect.
            cmdComand.CommandTimeout = 0
            Try

                dsDataSet.Tables("tblAVG4FORMULA").Clear()
            Catch ex As Exception

            End Try
            daAdapter.Fill(dsDataSet, "tblAVG4FORMULA")
            tblSensors = dsDataSet.Tables("tblAVG4FORMULA")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function
#End Region

    ''' <summary>
    ''' Runs usp_tblSamplings_AVGs4Now for one station, sensor and reference date given as a string
    ''' in datess. It returns the rows in "tblSamplings_AVGs4Now" with 0, or 3 on failure, and uses
    ''' an unlimited command timeout.
    ''' </summary>
    Public Function AVGs4Now(ByRef tblSensors As DataTable, ByVal wmocode As String, ByVal senname As String, ByVal datess As String)
        Dim daAdapter As New SqlClient.SqlDataAdapter
        Dim cmdComand As SqlClient.SqlCommand
        Dim dsDataSet As New DataSet
        Dim sqlConnection As SqlClient.SqlConnection
        sqlConnection = New SqlClient.SqlConnection
        sqlConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdComand = New SqlClient.SqlCommand
        cmdComand.Connection = sqlConnection
        cmdComand.CommandType = CommandType.StoredProcedure
        daAdapter.SelectCommand = cmdComand
        Try
            cmdComand.CommandText = "usp_tblSamplings_AVGs4Now"
            cmdComand.Parameters.AddWithValue("@wmocode", wmocode)
            cmdComand.Parameters.AddWithValue("@senname", senname)
            cmdComand.Parameters.AddWithValue("@dt", datess)
            cmdComand.CommandTimeout = 0
            Try

                dsDataSet.Tables("tblSamplings_AVGs4Now").Clear()
            Catch ex As Exception

            End Try
            daAdapter.Fill(dsDataSet, "tblSamplings_AVGs4Now")
            tblSensors = dsDataSet.Tables("tblSamplings_AVGs4Now")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Sub InserttblDailyFirstTime(ByVal WMOCode As String, ByVal dt As Date)
        Dim cmd As SqlClient.SqlCommand
        Dim cnt As New SqlClient.SqlConnection
        cmd = New SqlClient.SqlCommand
        Try
            ' This connection string is read from the registry on each call instead of from
            ' DatabaseLayer or m_Connection. A missing or wrong key makes Open throw, and the
            ' Catch below logs that.
            cnt.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
            cmd.Connection = cnt
            cnt.Open()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "usp_tblDaily_Insert_sonati"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@DateTimeMilady", dt)
            cmd.Parameters.AddWithValue("@ISComplete", False)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            WriteLog("InserttblDailyFirstTime" & ex.Message)
        Finally
            ' Close runs even when Open never succeeded; closing a connection that is not open
            ' does not throw.
            cnt.Close()
        End Try
    End Sub

#Region "تابعی برای گرفتن کمینه وبیشینه مربوط به قاعده تعمیر نگهداری بر اساس نوع سنسور"
    ''' <summary>
    ''' تابعی برای گرفتن کمینه ومیبشینه
    ''' </summary>
    ''' <param name="senaliasname"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Select_MinMaxValues(ByRef tblmin As DataTable, ByVal senaliasname As String) As Long
        ' Returns the min/max rule rows for a sensor alias through tblmin. It returns -1 after
        ' logging a failure. On success no Return is reached, so the Long result is its default of
        ' 0.
        Dim daAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet
        Dim cmdComand As SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        cmdComand = New SqlClient.SqlCommand
        sqlConnection = New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        cmdComand.Connection = sqlConnection
        cmdComand.CommandType = CommandType.StoredProcedure
        daAdapter.SelectCommand = cmdComand
        Try
            cmdComand.CommandText = "usp_Get_Sensor_MinMax"
            cmdComand.Parameters.AddWithValue("@senaliasname", senaliasname)
            ' The station code is not a parameter of this method; it comes from the stWmocode
            ' field, so that field must hold the right station before the call.
            cmdComand.Parameters.AddWithValue("@wmocode", stWmocode)
            Try

                dsDataSet.Tables("usp_Get_Sensor_MinMax").Clear()
            Catch ex As Exception

            End Try
            daAdapter.Fill(dsDataSet, "usp_Get_Sensor_MinMax")
            tblmin = dsDataSet.Tables("usp_Get_Sensor_MinMax")
        Catch ex As Exception
            WriteLog("usp_Get_Sensor_MinMax:" & ex.Message)
            Return -1
        End Try
    End Function
#End Region

#Region "Check if Synops between 2 dates exsit "
    ''' <summary>
    ''' Select the reports of a station between 2 dates.
    ''' </summary>
    ''' <param name="tblREPORTs_Ref">Returns the reports between the 2 dates</param>
    ''' <param name="S_DateTime">First Date</param>
    ''' <param name="E_DateTime">Second Date </param>
    ''' <returns>Number of reports, -1 on error</returns>
    ''' <remarks></remarks>
    Public Function GetCreatedSYNOP_In_Month(ByVal WMOCode As String, _
                                             ByVal S_DateTime As Date, _
                                             ByVal E_DateTime As Date, _
                                             ByRef tblREPORTs_Ref As DataTable) As Long
        ' Loads the reports of one station between S_DateTime and E_DateTime through
        ' usp_tblReports_SelectForSCData.
        Dim daAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet
        Dim cmdComand As SqlClient.SqlCommand
        Dim sqlConnection As SqlClient.SqlConnection
        cmdComand = New SqlClient.SqlCommand
        sqlConnection = New SqlClient.SqlConnection
        sqlConnection.ConnectionString = m_Connection.ConnectionString
        cmdComand.Connection = sqlConnection
        cmdComand.CommandType = CommandType.StoredProcedure
        daAdapter.SelectCommand = cmdComand
        Try
            cmdComand.CommandText = "usp_tblReports_SelectForSCData"
            cmdComand.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdComand.Parameters.AddWithValue("@StartDatetime", S_DateTime)
            cmdComand.Parameters.AddWithValue("@EndDatetime", E_DateTime)
            Try

                dsDataSet.Tables("usp_tblReports_SelectForSCData").Clear()
            Catch ex As Exception

            End Try
            daAdapter.Fill(dsDataSet, "usp_tblReports_SelectForSCData")
            ' tblREPORTs_Ref is replaced only when Fill succeeds. After a failure it keeps the
            ' caller's table and the method returns -1.
            tblREPORTs_Ref = dsDataSet.Tables("usp_tblReports_SelectForSCData")
        Catch ex As Exception
            WriteLog("usp_tblReports_SelectForSCData:" & ex.Message)
            Return -1
        End Try
        ' The count doubles as the result. For example, three reports in range give a return value
        ' of 3, and zero means the query ran but found nothing.
        Return tblREPORTs_Ref.Rows.Count
    End Function

#End Region

    ''' <summary>
    ''' Records one generated file through usp_InsertGeneratedFile. It returns 0 on success, 1 if
    ''' building or executing the command fails (logged), and 2 if the connection cannot be opened
    ''' (not logged).
    ''' </summary>
    Public Function InsertGeneratedFile(ByVal WMOCode As String, ByVal GenFileID As String, ByVal FileTypeID As String, ByVal FullFileName As String, ByVal GenDatetime As Date, ByVal Sent As Boolean) As Long
        Dim cmd As New SqlClient.SqlCommand
        Dim cnt As New SqlClient.SqlConnection
        cnt.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        Try
            cnt.Open()
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "usp_InsertGeneratedFile"
                cmd.Parameters.AddWithValue("@GenFileID", GenFileID)
                cmd.Parameters.AddWithValue("@FileNameAndAddress", FullFileName)
                cmd.Parameters.AddWithValue("@LogDateTime", GenDatetime)
                ' @SendOrReceive is always 1 here, whatever the arguments.
                cmd.Parameters.AddWithValue("@SendOrReceive", 1)
                Try
                    ' FileLen is evaluated before AddWithValue runs. If the file is missing or
                    ' unreadable, it throws before the parameter is added, so the Catch can add
                    ' @FileSize = 0 without creating a duplicate parameter.
                    cmd.Parameters.AddWithValue("@FileSize", FileLen(FullFileName))
                Catch ex As Exception
                    cmd.Parameters.AddWithValue("@FileSize", 0)
                End Try
                cmd.Parameters.AddWithValue("@WMOCODE", WMOCode)
                ' @HasStoredInDB and @StationMetadataSendingStatus are fixed at 0 on every insert;
                ' only @HasSentToSwitch reflects the Sent argument.
                cmd.Parameters.AddWithValue("@HasStoredInDB", 0)
                cmd.Parameters.AddWithValue("@StationMetadataSendingStatus", 0)
                cmd.Parameters.AddWithValue("@HasSentToSwitch", Sent)
                cmd.Parameters.AddWithValue("@FileType", FileTypeID)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                WriteLog("usp_InsertGeneratedFile:" & ex.Message)
                cnt.Close()
                Return 1
            End Try
            Return 0
        Catch ex As Exception
            Return 2
        Finally
            ' Runs after every Return above, so the connection is closed on the 0, 1 and 2 paths
            ' alike.
            cnt.Close()
        End Try
    End Function

#Region "Insert Into Table Regions "
    ''' <summary>
    ''' Insert into Table Regions
    ''' </summary>
    ''' <param name="RegionName"></param>
    ''' <param name="ProvinceID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InsertIntotblRegion(ByVal RegionName As String, ByVal ProvinceID As Integer) As Long
        ' Inserts a region under a province and returns the first column of the first row the
        ' procedure yields, converted to Long. If the procedure returns no row, ExecuteScalar
        ' gives Nothing, which converts to 0.
        Dim cnt As New SqlClient.SqlConnection
        cnt.ConnectionString = m_Connection.ConnectionString
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        ' Open sits outside the Try, so a connection failure reaches the caller directly.
        ' Exceptions from ExecuteScalar also propagate; the Finally only ensures the close.
        cnt.Open()
        cmd.CommandText = "usp_tblRegions_Insert"
        cmd.Parameters.AddWithValue("@RegionName", RegionName)
        cmd.Parameters.AddWithValue("@FK_ProvinceID", ProvinceID)
        Try
            Return cmd.ExecuteScalar
        Finally
            cnt.Close()
        End Try
    End Function
#End Region

#Region "Delete a row from Table  Regions "
    ''' <summary>
    ''' Delete row from table
    ''' </summary>
    ''' <param name="RegionID">Primary Key to delete</param>
    ''' <remarks></remarks>
    Public Sub DeleteFromtblRegions(ByVal RegionID As Long)
        ' Deletes the region with the given RegionID. Any exception, from Open or from the
        ' procedure (for example a row still referenced elsewhere), reaches the caller.
        Dim cnt As New SqlClient.SqlConnection
        cnt.ConnectionString = m_Connection.ConnectionString
        Dim cmd As New SqlClient.SqlCommand
        cnt.Open()
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblRegions_DeleteRow"
        cmd.Parameters.AddWithValue("@RegionID", RegionID)
        Try
            cmd.ExecuteNonQuery()
        Finally
            cnt.Close()
        End Try
    End Sub
#End Region

#Region "Update Table  Regions "
    ''' <summary>
    ''' Update Table 
    ''' </summary>
    ''' <param name="RegionID">Primary Key</param>
    ''' <param name="RegionName"></param>
    ''' <param name="ProvinceID">Key in tblProvinces</param>
    ''' <remarks></remarks>
    Public Sub UpdatetblRegions(ByVal RegionID As Long, _
                                  ByVal RegionName As String, _
                                  ByVal ProvinceID As Long)

        ' Updates a region's name and province by RegionID through usp_tblRegions_Update.
        ' Exceptions propagate, and the connection is closed in Finally once it has opened.
        Dim cnt As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        cnt.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        cnt.Open()
        cmd.CommandText = "usp_tblRegions_Update"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@RegionID", RegionID)
        cmd.Parameters.AddWithValue("@RegionName", RegionName)
        cmd.Parameters.AddWithValue("@FK_ProvinceID", ProvinceID)
        Try
            cmd.ExecuteNonQuery()
        Finally
            cnt.Close()
        End Try
    End Sub
#End Region

#Region "Select From Table  Regions "
    ''' <summary>
    ''' Select From Table 
    ''' </summary>
    ''' <param name="tblRegions"></param>
    ''' <remarks></remarks>
    Public Sub SelectfromtblRegions(ByRef tblRegions As DataTable)
        ' Loads every region into a table named "tblRegions". There is no Try here, so any
        ' database error goes straight to the caller and tblRegions stays unchanged.
        Dim cnt As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        cnt.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblRegions_SelectAll"
        da.SelectCommand = cmd
        da.Fill(ds, "tblRegions")
        tblRegions = ds.Tables.Item("tblRegions")
    End Sub
#End Region

#Region "Insert Into Table Province "
    ''' <summary>
    ''' Insert into Table 
    ''' </summary>
    ''' <param name="ProvinceName"></param>
    ''' <returns></returns>
    ''' <remarks>This function will insert provincename into table with ProivinceID and returns this ID</remarks>
    Public Function InsertIntotblProvince(ByVal ProvinceName As String) As Long
        ' Inserts a province by name and returns the scalar the procedure produces, converted to
        ' Long. If no row comes back the result is 0. Errors propagate after the connection is
        ' closed.
        Dim cnt As New SqlClient.SqlConnection
        cnt.ConnectionString = m_Connection.ConnectionString
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        cnt.Open()
        cmd.CommandText = "usp_tblProvinces_Insert"
        cmd.Parameters.AddWithValue("@ProvinceName", ProvinceName)
        Try
            Return cmd.ExecuteScalar
        Finally
            cnt.Close()
        End Try
    End Function
#End Region

#Region "Delete a row from Table  Provinces"
    ''' <summary>
    ''' Delete row from table
    ''' </summary>
    ''' <param name="ProvinceID">Primary Key to delete</param>
    ''' <remarks></remarks>
    Public Sub DeleteFromtblProvince(ByVal ProvinceID As Long)
        ' Deletes one province row by ProvinceID. Errors, including an Open failure, are passed on
        ' to the caller.
        Dim cnt As New SqlClient.SqlConnection
        cnt.ConnectionString = m_Connection.ConnectionString
        Dim cmd As New SqlClient.SqlCommand
        cnt.Open()
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblProvinces_DeleteRow"
        cmd.Parameters.AddWithValue("@ProvinceID", ProvinceID)
        Try
            cmd.ExecuteNonQuery()
        Finally
            cnt.Close()
        End Try
    End Sub
#End Region

#Region "Update Table  Provinces "
    ''' <summary>
    ''' Update Table 
    ''' </summary>
    ''' <param name="ProvinceName"></param>
    ''' <remarks></remarks>
    Public Sub UpdatetblProvince(ByVal ProvinceName As String, ByVal Provincecode As String)
        ' The row to update is identified by Provincecode, a string, not by a numeric ID. Note
        ' that the argument order is name first, then code, while the parameters are added code
        ' first.
        Dim cnt As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        cnt.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        cnt.Open()
        cmd.CommandText = "usp_tblProvinces_Update"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ProvinceCode", Provincecode)
        cmd.Parameters.AddWithValue("@ProvinceName", ProvinceName)
        Try
            cmd.ExecuteNonQuery()
        Finally
            cnt.Close()
        End Try

    End Sub
#End Region

#Region "Select From Table  Province "
    ''' <summary>
    ''' Select From Table 
    ''' </summary>
    ''' <param name="tblProvince"></param>
    ''' <remarks></remarks>
    Public Sub SelectfromtblProvince(ByRef tblProvince As DataTable)
        ' Loads all provinces into a table named "tblProvince". Exceptions propagate, and Fill
        ' manages the connection.
        Dim cnt As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        cnt.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "usp_tblProvinces_SelectAll"
        da.SelectCommand = cmd
        da.Fill(ds, "tblProvince")
        tblProvince = ds.Tables.Item("tblProvince")
    End Sub
#End Region

#Region "Get Regions by ProvinceID"
    ''' <summary>
    ''' this function will get the regions by given ProvinceCode
    ''' </summary>
    ''' <param name="ArrayRegionName">array of region names</param>
    ''' <param name="RegionCode">arroy of region codes</param>
    ''' <param name="ProvinceID">Given province id</param>
    ''' <remarks></remarks>
    Public Sub GetRegionsByID(ByRef ArrayRegionName() As String, ByRef RegionCode() As Integer, ByVal ProvinceID As Integer)
        ' Fills two parallel arrays with the names and IDs of the regions in one province, so
        ' index i in both arrays describes the same row. Errors are logged and not raised.
        Dim cmd As New SqlClient.SqlCommand
        Dim cnt As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        cnt.ConnectionString = m_Connection.ConnectionString
        cmd.Connection = cnt
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Try
            cmd.CommandText = "usp_tblRegions_SelectRow"
            cmd.Parameters.AddWithValue("@FK_ProvinceID", ProvinceID)
            Try

                ds.Tables("GetRegions").Clear()
            Catch ex As Exception

            End Try
            da.Fill(ds, "GetRegions")
            ' Each pass grows both arrays to i + 1 elements while keeping earlier entries. For
            ' example, three rows leave both arrays with indices 0 to 2. With zero rows the loop
            ' never runs and the caller's arrays are returned untouched.
            For i As Integer = 0 To ds.Tables("GetRegions").Rows.Count - 1
                ReDim Preserve ArrayRegionName(i)
                ReDim Preserve RegionCode(i)
                ' The cell values are converted implicitly to String and Integer. A value that
                ' cannot convert throws, and the Catch then leaves the arrays holding only the
                ' rows copied so far.
                ArrayRegionName(i) = ds.Tables("GetRegions").Rows(i)("RegionName")
                RegionCode(i) = ds.Tables("GetRegions").Rows(i)("RegionID")
            Next
        Catch ex As Exception
            WriteLog("usp_tblRegions_SelectRow:" & ex.Message)
        End Try
    End Sub

#End Region

#Region "Insert Into Table AlarmDefination "
    ''' <summary>
    ''' Insert into Table 
    ''' </summary>
    ''' <param >tblAlarm</param>
    ''' <returns>result of inserting</returns>
    ''' <remarks></remarks>
    Public Function InsertIntotblAlarmDefination(ByVal tblAlarm As DataTable) As Long
        ' Inserts one alarm definition taken from the first row of tblAlarm; any further rows are
        ' ignored. The scalar from the procedure is returned as a Long.
        Dim cmd As New SqlClient.SqlCommand
        Dim cnt As New SqlClient.SqlConnection

        Try
            cnt.ConnectionString = m_Connection.ConnectionString
            cnt.Open()
            cmd.Connection = cnt
            cmd.CommandType = CommandType.StoredProcedure

            cmd.CommandText = "usp_tblAlarmDefinations_Insert"

            ' An empty tblAlarm, or a missing column, throws here. The empty Catch swallows it and
            ' the method falls through to return 0.
            cmd.Parameters.AddWithValue("@FK_AlarmTypeID", tblAlarm.Rows(0).Item("FK_AlarmTypeID"))
            cmd.Parameters.AddWithValue("@WMOCode", tblAlarm.Rows(0).Item("WMOCode"))
            cmd.Parameters.AddWithValue("@FK_AlarmViaID", tblAlarm.Rows(0).Item("FK_AlarmViaID"))
            cmd.Parameters.AddWithValue("@Fk_UserID", tblAlarm.Rows(0).Item("Fk_UserID"))
            cmd.Parameters.AddWithValue("@MaximonTryCounter", tblAlarm.Rows(0).Item("MaximonTryCounter"))
            cmd.Parameters.AddWithValue("@ExpireTime", tblAlarm.Rows(0).Item("ExpireTime"))
            cmd.Parameters.AddWithValue("@Active", tblAlarm.Rows(0).Item("Active"))
            cmd.Parameters.AddWithValue("@Language", tblAlarm.Rows(0).Item("Language"))

            ' Returning from inside the Try still runs the Finally, so the connection is closed on
            ' success too.
            Return cmd.ExecuteScalar
        Catch ex As Exception
        Finally
            cnt.Close()
        End Try
        cnt.Close()
        ' Nothing converts to 0 for a Long, so every swallowed failure reaches the caller as 0.
        Return Nothing
    End Function
#End Region

End Class
