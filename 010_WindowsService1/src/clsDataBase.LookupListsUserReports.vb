' Runs SQL Server stored procedures for the partial class clsDataBase and hands back either lookup
' lists or whole result tables. Each method builds its own SqlConnection, SqlCommand and
' SqlDataAdapter, points the command at one named procedure, and lets Fill load the rows into a
' new local DataSet. The three lookup subs copy two columns into parallel ByRef arrays and rethrow
' any error. The thirteen functions pass the filled DataTable back through a ByRef argument and
' return 0 on success or 3 on any exception. Nothing is shared between calls except the connection
' strings read from m_Connection and DatabaseLayer, so the methods can be called in any order.
Partial Public Class clsDataBase


    ''' <summary>
    ''' Runs usp_tblRegions_SelectAll and returns its RegionName and RegionID columns as two
    ''' parallel arrays, where index i in both arrays describes the same row. When rows come back,
    ''' both arrays end with exactly one element per row whatever their size on entry, because the
    ''' first ReDim Preserve cuts them to a single element. When no rows come back, the loop never
    ''' runs and both arrays stay exactly as passed, possibly Nothing. Any failure is rethrown to
    ''' the caller.
    ''' </summary>
    Public Sub GetRegions(ByRef ArrayRegionName() As String, _
                          ByRef RegionCode() As Integer)

        Dim cmdCommand As New SqlClient.SqlCommand
        Dim cnConnection As New SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet
        Dim I As Integer

        ' Only the connection string is copied from m_Connection; the command runs on its own new
        ' SqlConnection, so m_Connection's open or closed state is not touched here.
        cnConnection.ConnectionString = m_Connection.ConnectionString
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        ' No Open call follows because SqlDataAdapter.Fill opens a closed connection itself and
        ' closes it again when it finishes, so the connection is open only for the duration of
        ' Fill.
        daDataAdapter.SelectCommand = cmdCommand

        Try
            ' The lookup subs set no CommandTimeout, so the ADO.NET default of 30 seconds applies,
            ' unlike the functions further down, which set 0.
            cmdCommand.CommandText = "usp_tblRegions_SelectAll"
            Try
                dsDataSet.Tables("GetRegions").Clear()
            Catch ex As Exception

            End Try
            ' Fill creates the GetRegions table and takes its column names from the procedure's
            ' result set, so the names read below must match what usp_tblRegions_SelectAll
            ' returns.
            daDataAdapter.Fill(dsDataSet, "GetRegions")
            For I = 0 To dsDataSet.Tables("GetRegions").Rows.Count - 1

                ' Each pass grows both arrays by one element and copies the existing contents. For
                ' 3 rows the upper bound goes 0, then 1, then 2, ending with 3 elements in each
                ' array.
                ReDim Preserve ArrayRegionName(I)
                ReDim Preserve RegionCode(I)

                ' Item returns Object, and the assignment converts it implicitly to String or
                ' Integer; a value that cannot be converted raises an exception that reaches the
                ' outer Catch.
                ArrayRegionName(I) = dsDataSet.Tables("GetRegions").Rows(I).Item("RegionName")
                RegionCode(I) = dsDataSet.Tables("GetRegions").Rows(I).Item("RegionID")
            Next
        Catch ex As Exception
            ' A bare Throw rethrows the original exception with its stack trace intact, so callers
            ' must handle connection, procedure and conversion errors themselves.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same contract as GetRegions: parallel arrays of station type names and IDs, left as passed
    ''' when no rows come back, with errors raised to the caller.
    ''' </summary>
    Public Sub GetStationsType(ByRef Name() As String, _
                               ByRef Code() As Integer)

        Dim cmdCommand As New SqlClient.SqlCommand
        Dim cnConnection As New SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet
        Dim I As Integer

        cnConnection.ConnectionString = m_Connection.ConnectionString
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand

        Try
            ' Array order follows the row order the procedure returns, since nothing in this
            ' method sorts the rows.
            cmdCommand.CommandText = "usp_tblStationType_SelectAll"
            Try
                dsDataSet.Tables("GetStationsType").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "GetStationsType")
            For I = 0 To dsDataSet.Tables("GetStationsType").Rows.Count - 1

                ReDim Preserve Name(I)
                ReDim Preserve Code(I)

                ' If a column is missing or a value fails to convert at row k, both arrays have
                ' already been resized to k+1 elements with only indexes 0 to k-1 filled. Because
                ' the arrays are ByRef, the caller sees that partial state alongside the rethrown
                ' exception.
                Name(I) = dsDataSet.Tables("GetStationsType").Rows(I).Item("StationTypeName")
                Code(I) = dsDataSet.Tables("GetStationsType").Rows(I).Item("StationTypeID")
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same contract as GetRegions: parallel arrays of vendor names and AWSVendorID values, left as
    ''' passed when no rows come back, with errors raised to the caller.
    ''' </summary>
    Public Sub GetVendors(ByRef Name() As String, _
                          ByRef Code() As Integer)

        Dim cmdCommand As New SqlClient.SqlCommand
        Dim cnConnection As New SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet
        Dim I As Integer

        cnConnection.ConnectionString = m_Connection.ConnectionString
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand

        Try
            cmdCommand.CommandText = "usp_tblAWSVendors_SelectAll"
            Try
                dsDataSet.Tables("GetVendors").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "GetVendors")
            ' The For loop evaluates its upper bound once, when the loop starts, so the row count
            ' is read from the table only a single time.
            For I = 0 To dsDataSet.Tables("GetVendors").Rows.Count - 1

                ReDim Preserve Name(I)
                ReDim Preserve Code(I)

                Name(I) = dsDataSet.Tables("GetVendors").Rows(I).Item("VendorName")
                ' AWSVendorID is copied into Code, so Code(i) is the vendor ID for the name at
                ' Name(i).
                Code(I) = dsDataSet.Tables("GetVendors").Rows(I).Item("AWSVendorID")
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills tblSensors with the rows usp_tblSamplings_DateTime returns for one WMOCode between
    ''' StartDateTime and EndDateTime, then returns 0. On any exception it returns 3 and leaves
    ''' tblSensors as it was, because the assignment happens only after a successful Fill. With no
    ''' As clause, the return type is Object, so callers receive a boxed Integer.
    ''' </summary>
    Public Function tblSamplings_DateTime(ByRef tblSensors As DataTable, _
                                    ByVal WMOCode As String, _
                                    ByVal StartDateTime As DateTime, _
                                    ByVal EndDateTime As DateTime)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        ' From here on, the connection string is read from DatabaseLayer.ConnectionString rather
        ' than m_Connection.
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblSamplings_DateTime"

            ' AddWithValue infers the SQL type from the .NET value, sending the String as nvarchar
            ' and each DateTime as datetime; whether the end bound is inclusive is decided inside
            ' the procedure.
            cmdCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdCommand.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmdCommand.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' A value of 0 means the command waits with no time limit, so a wide date range blocks
            ' the calling thread for as long as the query runs.
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("tblSamplings_DateTime").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "tblSamplings_DateTime")
            ' The caller receives the DataTable object itself, which still belongs to the local
            ' DataSet; a result set with no rows yields a table with zero rows.
            tblSensors = dsDataSet.Tables("tblSamplings_DateTime")
        Catch ex As Exception
            ' Any exception, whether from connecting, from the procedure or from Fill, collapses
            ' into the code 3, and the exception object is not passed on, so callers cannot tell
            ' the causes apart.
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Same parameters, flow and 0/3 result as tblSamplings_DateTime, but runs
    ''' usp_tblFRC_DateTime_TextBoxs and keeps its rows under that procedure's table name.
    ''' </summary>
    Public Function tblFRC_DateTime_TextBoxs(ByRef tblSensors As DataTable, _
                                ByVal WMOCode As String, _
                                ByVal StartDateTime As DateTime, _
                                 ByVal EndDateTime As DateTime)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblFRC_DateTime_TextBoxs"

            cmdCommand.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmdCommand.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmdCommand.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' An unlimited wait applies here too, so a slow procedure holds the caller until it
            ' finishes.
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("tblFRC_DateTime_TextBoxs").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "tblFRC_DateTime_TextBoxs")
            tblSensors = dsDataSet.Tables("tblFRC_DateTime_TextBoxs")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Sends UserName and userPassword to usp_tbluser_Select4Login as parameter values rather than
    ''' as text joined into the SQL, and returns whatever rows come back. A return of 0 only means
    ''' the query ran, so whether a user matched must be judged from the rows in tblSensors.
    ''' </summary>
    Public Function usp_tbluser_Select4Login(ByRef tblSensors As DataTable, _
                              ByVal UserName As String, _
                              ByVal userPassword As String)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tbluser_Select4Login"

            cmdCommand.Parameters.AddWithValue("@UserName", UserName)
            ' The password string is sent exactly as passed in; this method does no transformation
            ' of it.
            cmdCommand.Parameters.AddWithValue("@userPassword", userPassword)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("tbluser_Select4Login").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "tbluser_Select4Login")
            tblSensors = dsDataSet.Tables("tbluser_Select4Login")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tbluser_Select with no parameters and returns all rows it yields through
    ''' tblSensors, with the same 0/3 result as the other functions.
    ''' </summary>
    Public Function usp_tbluser_Select(ByRef tblSensors As DataTable)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tbluser_Select"

            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("tbluser_Select4Login").Clear()
            Catch ex As Exception

            End Try
            ' The table key is only a name inside this call's new DataSet, so reusing the login
            ' query's key has no effect across calls.
            daDataAdapter.Fill(dsDataSet, "tbluser_Select4Login")
            tblSensors = dsDataSet.Tables("tbluser_Select4Login")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Returns the rows usp_tblSYNOPs_SelectByUser yields for one UserName over a date range, with
    ''' the same 0/3 result and unchanged tblSensors on failure.
    ''' </summary>
    Public Function usp_tblSYNOPs_SelectByUser(ByRef tblSensors As DataTable, _
                                    ByVal UserName As String, _
                                    ByVal StartDateTime As DateTime, _
                                    ByVal EndDateTime As DateTime)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblSYNOPs_SelectByUser"

            cmdCommand.Parameters.AddWithValue("@UserName", UserName)
            ' The date parameters here are @startsatetime and @endsatetime, not @StartDateTime and
            ' @EndDateTime, so they must match the names the procedure declares; a name it does
            ' not declare makes the call fail, and the function returns 3.
            cmdCommand.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmdCommand.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("tbluser_Select4Login").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "tbluser_Select4Login")
            tblSensors = dsDataSet.Tables("tbluser_Select4Login")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblClimat_SelectByUser, even though the method's own name omits tbl, and takes the
    ''' same UserName and date-range parameters as the SYNOP query.
    ''' </summary>
    Public Function usp_Climat_SelectByUser(ByRef tblSensors As DataTable, _
                                    ByVal UserName As String, _
                                    ByVal StartDateTime As DateTime, _
                                    ByVal EndDateTime As DateTime)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblClimat_SelectByUser"

            cmdCommand.Parameters.AddWithValue("@UserName", UserName)
            cmdCommand.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmdCommand.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("usp_Climat_SelectByUser").Clear()
            Catch ex As Exception

            End Try
            ' The rows are stored under the key usp_Climat_SelectByUser, which only needs to match
            ' the key used on the next line.
            daDataAdapter.Fill(dsDataSet, "usp_Climat_SelectByUser")
            tblSensors = dsDataSet.Tables("usp_Climat_SelectByUser")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    Public Function usp_MinMax_SelectByUser(ByRef tblSensors As DataTable, _
                                    ByVal UserName As String, _
                                    ByVal StartDateTime As DateTime, _
                                    ByVal EndDateTime As DateTime)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblMinMax_SelectByUser"

            cmdCommand.Parameters.AddWithValue("@UserName", UserName)
            cmdCommand.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmdCommand.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("usp_MinMax_SelectByUser").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "usp_MinMax_SelectByUser")
            tblSensors = dsDataSet.Tables("usp_MinMax_SelectByUser")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblMETARs_SelectByUser for one UserName and date range, returning 0 with the filled
    ''' table or 3 with tblSensors unchanged.
    ''' </summary>
    Public Function usp_tblMetars_SelectByUser(ByRef tblSensors As DataTable, _
                                    ByVal UserName As String, _
                                    ByVal StartDateTime As DateTime, _
                                    ByVal EndDateTime As DateTime)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblMETARs_SelectByUser"

            cmdCommand.Parameters.AddWithValue("@UserName", UserName)
            cmdCommand.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmdCommand.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("tblMETARs_SelectByUser").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "tblMETARs_SelectByUser")
            tblSensors = dsDataSet.Tables("tblMETARs_SelectByUser")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblBouy_Sent for one ID and returns whatever rows the procedure yields through
    ''' tblSensors, with 0 for success and 3 for any exception.
    ''' </summary>
    Public Function usp_tblBouy_Sent(ByRef tblSensors As DataTable, ByVal id As Int64)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblBouy_Sent"

            ' The ID is an Int64, so AddWithValue sends it as bigint.
            cmdCommand.Parameters.AddWithValue("@ID", id)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("usp_tblBouy_Sent").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "usp_tblBouy_Sent")
            tblSensors = dsDataSet.Tables("usp_tblBouy_Sent")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    Public Function usp_tblClimat_Sent(ByRef tblSensors As DataTable, ByVal id As Int64)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblClimat_Sent"

            cmdCommand.Parameters.AddWithValue("@ID", id)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("usp_tblClimat_Sent").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "usp_tblClimat_Sent")
            tblSensors = dsDataSet.Tables("usp_tblClimat_Sent")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblMinMax_Sent for one ID, following the same 0/3 contract as the other _Sent
    ''' functions.
    ''' </summary>
    Public Function usp_tblMinMax_Sent(ByRef tblSensors As DataTable, ByVal id As Int64)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblMinMax_Sent"

            cmdCommand.Parameters.AddWithValue("@ID", id)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("usp_tblMinMax_Sent").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "usp_tblMinMax_Sent")
            tblSensors = dsDataSet.Tables("usp_tblMinMax_Sent")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblMETARsHalfHour_Sent for one ID; the table key matches the procedure name.
    ''' </summary>
    Public Function usp_tblMETARsHalfHour_Sent(ByRef tblSensors As DataTable, ByVal id As Int64)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblMETARsHalfHour_Sent"

            cmdCommand.Parameters.AddWithValue("@ID", id)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("usp_tblMETARsHalfHour_Sent").Clear()
            Catch ex As Exception

            End Try
            daDataAdapter.Fill(dsDataSet, "usp_tblMETARsHalfHour_Sent")
            tblSensors = dsDataSet.Tables("usp_tblMETARsHalfHour_Sent")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Runs usp_tblSpeci_Sent for one ID and returns its rows with the same 0/3 contract as the
    ''' other _Sent functions.
    ''' </summary>
    Public Function usp_tblSpeci_Sent(ByRef tblSensors As DataTable, ByVal id As Int64)

        Dim cmdCommand As SqlClient.SqlCommand
        Dim cnConnection As SqlClient.SqlConnection
        Dim daDataAdapter As New SqlClient.SqlDataAdapter
        Dim dsDataSet As New DataSet

        cnConnection = New SqlClient.SqlConnection
        cnConnection.ConnectionString = DatabaseLayer.ConnectionString
        cmdCommand = New SqlClient.SqlCommand
        cmdCommand.Connection = cnConnection
        cmdCommand.CommandType = CommandType.StoredProcedure
        daDataAdapter.SelectCommand = cmdCommand
        Try
            cmdCommand.CommandText = "usp_tblSpeci_Sent"

            cmdCommand.Parameters.AddWithValue("@ID", id)
            cmdCommand.CommandTimeout = 0
            Try
                dsDataSet.Tables("usp_tblMETARsHalfHour_Sent").Clear()
            Catch ex As Exception

            End Try
            ' The key usp_tblMETARsHalfHour_Sent names a table only inside this call's fresh
            ' DataSet, so it does not interact with the half-hour function's table.
            daDataAdapter.Fill(dsDataSet, "usp_tblMETARsHalfHour_Sent")
            tblSensors = dsDataSet.Tables("usp_tblMETARsHalfHour_Sent")
        Catch ex As Exception
            Return 3
        End Try

        Return 0
    End Function

End Class
