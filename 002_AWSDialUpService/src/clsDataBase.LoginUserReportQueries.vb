' Data-access methods that run SQL Server stored procedures, each through its own new connection,
' command, adapter and DataSet, so calls share no state and need no particular order.
' GetStationsType and GetVendors copy a two-column result into parallel name and code arrays and
' log failures instead of reporting them. Most other methods bind their arguments as parameters,
' fill a local DataSet and hand the resulting table back through the ByRef tblSensors argument,
' returning a boxed 0 on success or 3 on any exception. usp_tblRegion_Insert instead executes an
' insert procedure once per row of a caller's table and reports per-row failures through its err
' argument. Connection strings come from m_Connection for the two array methods and from
' DatabaseLayer for the rest.
Imports System.Data.SqlClient

Partial Public Class clsDataBase

    ''' <summary>
    ''' Fills Name and Code as parallel arrays: Name(i) and Code(i) come from the same row. Three
    ''' rows give both arrays an upper bound of 2. Zero rows leave both arrays exactly as passed in.
    ''' Any error is logged and ends the method with the rows copied so far.
    ''' </summary>
    Public Sub GetStationsType(ByRef Name() As String, ByRef Code() As Integer)
        Dim cmd As New SqlCommand
        Dim Conn As New SqlConnection
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet

        ' The connection string comes from m_Connection, not from DatabaseLayer as in the
        ' table-returning methods. The connection is never opened here because Fill opens a closed
        ' connection and closes it again itself.
        Conn.ConnectionString = Me.m_Connection.ConnectionString
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblStationType_SelectAll"

            Try
                DS.Tables("GetStationsType").Clear()
            Catch ex As Exception

            End Try

            ' Fill runs the procedure and creates a table under this name in the new DataSet,
            ' which the loop below reads back by the same name.
            DA.Fill(DS, "GetStationsType")

            For RowCount As Integer = 0 To DS.Tables("GetStationsType").Rows.Count - 1
                ' ReDim Preserve sets the size to exactly RowCount + 1 on each pass, so arrays the
                ' caller passed in longer than the result are cut down. For example, arrays with
                ' upper bound 9 and two returned rows come back with upper bound 1.
                ReDim Preserve Name(RowCount)
                ReDim Preserve Code(RowCount)

                Name(RowCount) = DS.Tables("GetStationsType").Rows(RowCount).Item("StationTypeName")
                ' CInt throws on a DBNull or non-numeric ID. If that happens on the third row,
                ' both arrays already have upper bound 2, Name(2) is filled and Code(2) keeps the
                ' default 0.
                Code(RowCount) = CInt(DS.Tables("GetStationsType").Rows(RowCount).Item("StationTypeID"))
            Next RowCount

        Catch ex As Exception
            ' The caller gets no status back, so a failure is visible only in the log, under the
            ' method name followed by an asterisk.
            WriteLog("GetStationsType*   " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like GetStationsType but reads VendorName and AWSVendorID from the vendor procedure.
    ''' Name(i) and Code(i) come from the same row, and zero rows leave both arrays as passed in.
    ''' </summary>
    Public Sub GetVendors(ByRef Name() As String, ByRef Code() As Integer)
        Dim cmd As New SqlCommand
        Dim Conn As New SqlConnection
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet

        Conn.ConnectionString = Me.m_Connection.ConnectionString
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblAWSVendors_SelectAll"

            Try
                DS.Tables("GetVendors").Clear()
            Catch ex As Exception

            End Try

            DA.Fill(DS, "GetVendors")

            For RowCount As Integer = 0 To DS.Tables("GetVendors").Rows.Count - 1
                ' Each pass resizes the arrays to the row count so far. For example, four vendor
                ' rows end with both arrays at upper bound 3, whatever their size on entry.
                ReDim Preserve Name(RowCount)
                ReDim Preserve Code(RowCount)

                Name(RowCount) = DS.Tables("GetVendors").Rows(RowCount).Item("VendorName")
                Code(RowCount) = CInt(DS.Tables("GetVendors").Rows(RowCount).Item("AWSVendorID"))
            Next RowCount

        Catch ex As Exception
            ' Errors are logged only. The arrays keep whatever rows were copied before the
            ' failure.
            WriteLog("GetVendors*   " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the procedure's result for one WMO code and time window through tblSensors. The
    ''' return value is a boxed Integer: 0 when Fill succeeds, 3 on any exception, and on failure
    ''' tblSensors is left as the caller passed it.
    ''' </summary>
    Public Function tblSamplings_DateTime(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblSamplings_DateTime"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' AddWithValue infers the SQL type from the .NET value, so these Date arguments are
            ' sent as date-time values rather than text.
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' A timeout of 0 removes the time limit, so a slow query over a wide range blocks the
            ' caller until the server answers.
            cmd.CommandTimeout = 0
            Try
                DS.Tables("tblSamplings_DateTime").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "tblSamplings_DateTime")

            ' The table handed back keeps the name given to Fill as its TableName.
            tblSensors = DS.Tables("tblSamplings_DateTime")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Same contract as tblSamplings_DateTime, but the bounds arrive as String, so AddWithValue
    ''' sends them as text and any conversion to dates happens on the server.
    ''' </summary>
    Public Function usp_tblSampling_Radiation_Diffuse(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblSampling_Radiation_Diffuse"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            ' No time limit applies, as in the other report queries.
            cmd.CommandTimeout = 0
            Try
                DS.Tables("usp_tblSampling_Radiation_Diffuse").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "usp_tblSampling_Radiation_Diffuse")

            tblSensors = DS.Tables("usp_tblSampling_Radiation_Diffuse")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same contract as tblSamplings_DateTime: Date bounds, result through tblSensors, 0 on success
    ''' and 3 on any exception.
    ''' </summary>
    Public Function tblFRC_DateTime_TextBoxs(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblFRC_DateTime_TextBoxs"
            cmd.Parameters.AddWithValue("@WMOCode", WMOCode)
            cmd.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            cmd.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            cmd.CommandTimeout = 0
            Try
                DS.Tables("tblFRC_DateTime_TextBoxs").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "tblFRC_DateTime_TextBoxs")

            tblSensors = DS.Tables("tblFRC_DateTime_TextBoxs")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' A return of 0 only means the procedure ran. When no user matches, the caller receives a
    ''' table with zero rows and must check its row count itself.
    ''' </summary>
    Public Function usp_tbluser_Select4Login(ByRef tblSensors As DataTable, ByVal Username As String, ByVal userPassword As String) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tbluser_Select4Login"
            ' The credentials travel as parameter values and are never spliced into the command
            ' text.
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@userPassword", userPassword)
            cmd.CommandTimeout = 0
            Try
                DS.Tables("tbluser_Select4Login").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "tbluser_Select4Login")

            tblSensors = DS.Tables("tbluser_Select4Login")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Takes no parameters. The result table is named tbluser_Select4Login, the same TableName the
    ''' login query's result carries.
    ''' </summary>
    Public Function usp_tbluser_Select(ByRef tblSensors As DataTable) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tbluser_Select"
            cmd.CommandTimeout = 0
            Try
                DS.Tables("tbluser_Select4Login").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "tbluser_Select4Login")

            tblSensors = DS.Tables("tbluser_Select4Login")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Parameters bind by name, so the order of the four adds does not matter. Each name must match
    ''' the procedure's own declaration exactly.
    ''' </summary>
    Public Function usp_tblReports_SelectByUser(ByRef tblSensors As DataTable, ByVal ReportTypeName As String, ByVal Username As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblReports_SelectByUser"
            cmd.Parameters.AddWithValue("@Username", Username)
            ' The names @startsatetime and @endsatetime are used as the procedure declares them.
            ' Any change here must be made on both sides.
            cmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.CommandTimeout = 0
            Try
                DS.Tables("usp_tblReports_SelectByUser").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "usp_tblReports_SelectByUser")

            tblSensors = DS.Tables("usp_tblReports_SelectByUser")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Same parameters and return contract as usp_tblReports_SelectByUser, sent to the
    ''' miscellaneous procedure instead.
    ''' </summary>
    Public Function usp_tblMiscellaneous_SelectByUser_Miscellaneous(ByRef tblSensors As DataTable, ByVal ReportTypeName As String, ByVal Username As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblMiscellaneous_SelectByUser_Miscellaneous"
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.CommandTimeout = 0
            Try
                DS.Tables("usp_tblMiscellaneous_SelectByUser_Miscellaneous").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "usp_tblMiscellaneous_SelectByUser_Miscellaneous")

            tblSensors = DS.Tables("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function


    Public Function usp_tblReports_Sent(ByRef tblSensors As DataTable, ByVal id As String, ByVal ReportTypeName As String) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblReports_Sent"
            ' The parameter name differs from the argument name. The procedure expects @reportID.
            cmd.Parameters.AddWithValue("@reportID", id)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.CommandTimeout = 0
            Try
                DS.Tables("usp_tblReports_Sent").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "usp_tblReports_Sent")

            tblSensors = DS.Tables("usp_tblReports_Sent")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Same contract as usp_tblReports_Sent, including a Nothing table when no result set comes
    ''' back.
    ''' </summary>
    Public Function usp_tblMiscellaneous_Sent(ByRef tblSensors As DataTable, ByVal id As String, ByVal ReportTypeName As String) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_tblMiscellaneous_Sent"
            cmd.Parameters.AddWithValue("@reportID", id)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            cmd.CommandTimeout = 0
            Try
                DS.Tables("usp_tblMiscellaneous_Sent").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "usp_tblMiscellaneous_Sent")

            tblSensors = DS.Tables("usp_tblMiscellaneous_Sent")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Like usp_tblReports_SelectByUser but with no report type filter, only the user and the two
    ''' Date bounds.
    ''' </summary>
    Public Function usp_AllReports_SelectByUser(ByRef tblSensors As DataTable, ByVal Username As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_AllReports_SelectByUser"
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmd.CommandTimeout = 0
            Try
                DS.Tables("usp_AllReports_SelectByUser").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "usp_AllReports_SelectByUser")

            tblSensors = DS.Tables("usp_AllReports_SelectByUser")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same three parameters as usp_AllReports_SelectByUser, sent to the miscellaneous procedure.
    ''' </summary>
    Public Function usp_AllReports_SelectByUser_Miscellaneous(ByRef tblSensors As DataTable, ByVal Username As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_AllReports_SelectByUser_Miscellaneous"
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmd.CommandTimeout = 0
            Try
                DS.Tables("usp_AllReports_SelectByUser_Miscellaneous").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "usp_AllReports_SelectByUser_Miscellaneous")

            tblSensors = DS.Tables("usp_AllReports_SelectByUser_Miscellaneous")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Takes a report type and user like usp_tblReports_SelectByUser, but the bounds are Strings
    ''' and reach the server as text.
    ''' </summary>
    Public Function usp_AllReports_Automatic(ByRef tblSensors As DataTable, ByVal ReportTypeName As String, ByVal Username As String, ByVal StartDateTime As String, ByVal EndDateTime As String) As Object
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet
        Dim cmd As SqlCommand
        Dim Conn As SqlConnection

        Conn = New SqlConnection
        Conn.ConnectionString = DatabaseLayer.ConnectionString

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure
        DA.SelectCommand = cmd

        Try
            cmd.CommandText = "usp_AllReports_Automatic"
            cmd.Parameters.AddWithValue("@Username", Username)
            cmd.Parameters.AddWithValue("@startsatetime", StartDateTime)
            cmd.Parameters.AddWithValue("@endsatetime", EndDateTime)
            cmd.Parameters.AddWithValue("@ReportTypeName", ReportTypeName)
            ' No time limit, as in the other queries.
            cmd.CommandTimeout = 0
            Try
                DS.Tables("usp_AllReports_Automatic").Clear()
            Catch ex As Exception
            End Try
            DA.Fill(DS, "usp_AllReports_Automatic")

            tblSensors = DS.Tables("usp_AllReports_Automatic")
        Catch Ex As Exception
            Return 3
        End Try
        Return 0
    End Function


    Public Function usp_tblRegion_Insert(ByRef tblProvince As DataTable, ByRef err As String) As Object

        err = ""
        Dim cmd As New SqlCommand
        Dim Conn As New SqlConnection

        Conn.ConnectionString = DatabaseLayer.ConnectionString
        ' Open sits outside the Try, so a connection failure reaches the caller as an exception
        ' rather than as a return code.
        Conn.Open()

        cmd.Connection = Conn
        cmd.CommandType = CommandType.StoredProcedure

        Try
            cmd.CommandText = "usp_tblRegions_InsertForOtherProvince"

            ' An empty table makes no calls and returns 0 with err still "".
            For irow As Integer = 0 To tblProvince.Rows.Count - 1

                ' Without this Clear, every pass would add another @RegionName to the same
                ' command, and the second execution would carry duplicate parameters.
                cmd.Parameters.Clear()

                ' The column lookup is outside the inner Try. A missing ProvinceName column
                ' therefore ends the whole loop through the outer catch with 2, after earlier rows
                ' were already inserted.
                cmd.Parameters.AddWithValue("@RegionName", tblProvince.Rows(irow).Item("ProvinceName"))
                Try
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    ' Each failure overwrites err, so only the last message survives. For example,
                    ' with three rows where rows 0 and 2 fail, err holds row 2's message and the
                    ' method still returns 0.
                    err = "ERROR: " & ex.Message
                End Try
            Next irow

        Catch ex As Exception
            Return 2
        Finally
            ' Finally closes the connection on every exit path, including the Return 2 in the
            ' catch above.
            Conn.Close()
        End Try

        ' A result of 0 does not mean every insert succeeded. The caller must also check that err
        ' is "".
        Return 0

    End Function


End Class
