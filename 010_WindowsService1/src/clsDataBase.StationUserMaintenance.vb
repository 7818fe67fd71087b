' Wraps SQL Server stored procedures on the station, user, group, sampling, saved-formula and
' communication-type tables for the rest of clsDataBase. Each method builds its own SqlConnection
' from m_Connection's connection string, so no connection stays open between calls and the methods
' do not depend on one another. Insert and update methods read the first row of a caller's
' DataTable, map its columns to named procedure parameters, open the connection themselves and
' close it in a Finally block, letting SQL errors reach the caller. Read methods fill a fresh
' DataSet through a SqlDataAdapter, hand the resulting table back through a ByRef argument and
' catch their own errors.
Imports System.Data.SqlClient
Partial Public Class clsDataBase

    ''' <summary>
    ''' Sends the first row of tblStation to usp_tblStations_Insert, and any later rows are ignored.
    ''' An empty table throws IndexOutOfRangeException at the first Rows(0), and a missing column
    ''' throws ArgumentException, both before any connection is opened. DBNull cells are passed on
    ''' as SQL NULL.
    ''' </summary>
    Public Function InSertInToTblStation(ByVal tblStation As DataTable) As Long
        Dim objCon As SqlConnection = New SqlConnection
        objCon.ConnectionString = m_Connection.ConnectionString

        Dim objParam As SqlCommand = New SqlCommand()
        objParam.Connection = objCon
        objParam.CommandType = CommandType.StoredProcedure
        objParam.CommandText = "usp_tblStations_Insert"
        ' AddWithValue infers each SQL type from the cell's .NET type, so the DataTable's column
        ' types decide what type the procedure receives for each parameter.
        objParam.Parameters.AddWithValue("@WMOCODE", tblStation.Rows(0).Item("WMOCODE"))
        objParam.Parameters.AddWithValue("@IKAOCode", tblStation.Rows(0).Item("IKAOCode"))
        objParam.Parameters.AddWithValue("@StationName", tblStation.Rows(0).Item("StationName"))
        objParam.Parameters.AddWithValue("@GPSLongitude", tblStation.Rows(0).Item("GPSLongitude"))
        objParam.Parameters.AddWithValue("@Password", tblStation.Rows(0).Item("Password"))
        objParam.Parameters.AddWithValue("@GPSLatitude", tblStation.Rows(0).Item("GPSLatitude"))

        objParam.Parameters.AddWithValue("@GPSHeight", tblStation.Rows(0).Item("GPSHeight"))
        objParam.Parameters.AddWithValue("@Address", tblStation.Rows(0).Item("Address"))
        objParam.Parameters.AddWithValue("@PhoneNo", tblStation.Rows(0).Item("PhoneNo"))
        objParam.Parameters.AddWithValue("@CellPhone", tblStation.Rows(0).Item("CellPhone"))
        objParam.Parameters.AddWithValue("@IP", tblStation.Rows(0).Item("IP"))
        objParam.Parameters.AddWithValue("@Port", tblStation.Rows(0).Item("Port"))
        objParam.Parameters.AddWithValue("@AdminName", tblStation.Rows(0).Item("AdminName"))
        objParam.Parameters.AddWithValue("@AdminPhone", tblStation.Rows(0).Item("AdminPhone"))
        objParam.Parameters.AddWithValue("@DataFolderAddress", tblStation.Rows(0).Item("DataFolderAddress"))
        objParam.Parameters.AddWithValue("@XCoordination", tblStation.Rows(0).Item("XCoordination"))
        objParam.Parameters.AddWithValue("@YCoordination", tblStation.Rows(0).Item("YCoordination"))
        objParam.Parameters.AddWithValue("@FK_RegionID", tblStation.Rows(0).Item("FK_RegionID"))
        objParam.Parameters.AddWithValue("@FK_TypeOfCommunicationID", tblStation.Rows(0).Item("FK_TypeOfCommunicationID"))
        objParam.Parameters.AddWithValue("@IsSendingSynopMetar", tblStation.Rows(0).Item("IsSendingSynopMetar"))
        objParam.Parameters.AddWithValue("@IssendingMetaData", tblStation.Rows(0).Item("IssendingMetaData"))
        objParam.Parameters.AddWithValue("@IsFirstConfigChanged", tblStation.Rows(0).Item("IsFirstConfigChanged"))
        objParam.Parameters.AddWithValue("@Comment", tblStation.Rows(0).Item("Comment"))
        objParam.Parameters.AddWithValue("@PicAdd", tblStation.Rows(0).Item("PicAdd"))
        objParam.Parameters.AddWithValue("@FK_StationTypeID", tblStation.Rows(0).Item("FK_StationTypeID"))
        ' The column is looked up as lower-case active, and DataTable column lookup falls back to
        ' a case-insensitive match, so a column named Active is found too. Unlike
        ' usp_tblStations_Update there is no default here: a table without this column throws.
        objParam.Parameters.AddWithValue("@Active", tblStation.Rows(0).Item("active"))
        ' Returns the first column of the first row the procedure selects. No row gives Nothing,
        ' which converts to 0; a DBNull value throws InvalidCastException.
        ' ExecuteScalar needs an open connection, unlike Fill, so Open must come before the call.
        objCon.Open()
        ' Open sits outside the Try, so if Open fails the exception propagates with nothing to
        ' close. Once the connection is open, the Finally closes it even when the procedure raises
        ' an error, and that error then reaches the caller.
        Try
            Return objParam.ExecuteScalar
        Finally
            objCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Deletes through usp_tblUser_DeleteRow, matching on both UserName and GroupID. Nothing is
    ''' caught here, so SQL errors reach the caller after the connection is closed. The affected-row
    ''' count is not returned.
    ''' </summary>
    Public Sub DeleteFromtblUser(ByVal UserName As String, ByVal GroupID As Int64)
        Dim objCon As SqlConnection
        Dim objParam As SqlCommand
        objCon = New SqlConnection
        objCon.ConnectionString = m_Connection.ConnectionString
        objParam = New SqlCommand
        objCon.Open()
        objParam.Connection = objCon
        objParam.CommandType = CommandType.StoredProcedure
        objParam.CommandText = "usp_tblUser_DeleteRow"
        objParam.Parameters.AddWithValue("@FK_GroupID", GroupID)
        objParam.Parameters.AddWithValue("@UserName", UserName)
        Try
            objParam.ExecuteNonQuery()
        Finally
            objCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts the first row of tblUser through Usp_tblUser_Insert and returns the procedure's
    ''' first selected value converted to Int64. As with the station insert, an empty table or a
    ''' missing column throws before the connection opens.
    ''' </summary>
    Public Function InsertIntotblUser(ByVal tblUser As DataTable) As Int64
        Dim objParam As SqlCommand
        objParam = New SqlCommand
        Dim objconn As SqlConnection
        objconn = New SqlConnection
        objconn.ConnectionString = m_Connection.ConnectionString
        objParam.Connection = objconn
        objParam.CommandType = CommandType.StoredProcedure
        objParam.CommandText = "Usp_tblUser_Insert"
        objParam.Parameters.AddWithValue("@UserName", tblUser.Rows(0).Item("UserName"))
        objParam.Parameters.AddWithValue("@UserPassword", tblUser.Rows(0).Item("UserPassword"))
        objParam.Parameters.AddWithValue("@UserEmail", tblUser.Rows(0).Item("UserEmail"))
        objParam.Parameters.AddWithValue("@UserMobile", tblUser.Rows(0).Item("UserMobile"))
        objParam.Parameters.AddWithValue("@UserTel", tblUser.Rows(0).Item("UserTel"))
        objParam.Parameters.AddWithValue("@UserIP", tblUser.Rows(0).Item("UserIP"))
        objParam.Parameters.AddWithValue("@Userport", tblUser.Rows(0).Item("Userport"))
        ' The procedure's @GroupID is filled from the FK_GroupID column, so the table must carry
        ' that column name and not GroupID.
        objParam.Parameters.AddWithValue("@GroupID", tblUser.Rows(0).Item("FK_GroupID"))


        objconn.Open()
        Try
            Return objParam.ExecuteScalar
        Finally
            objconn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills tblStation with the rows
    ''' usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName returns for one WMO code
    ''' and alias name. Results come back only through tblStation. The function's own Double value
    ''' is left at its default of 0.
    ''' </summary>
    Public Function GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String) As Double
        Dim objComan As SqlCommand = New SqlCommand
        Dim objconnect As SqlConnection = New SqlConnection
        Dim objDadapter As SqlDataAdapter = New SqlDataAdapter
        Dim objDset As DataSet = New DataSet
        objconnect.ConnectionString = m_Connection.ConnectionString
        objComan.Connection = objconnect
        objComan.CommandType = CommandType.StoredProcedure
        objComan.CommandText = "usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName"
        objDadapter.SelectCommand = objComan
        objComan.Parameters.AddWithValue("@Aliasname", aliasname)
        objComan.Parameters.AddWithValue("@wmocode", wmocode)

        Try
            Try
                objDset.Tables("usp_GetStationInfoByStationWMOCode").Clear()
            Catch ex As Exception

            End Try
            ' Fill opens the closed connection itself and closes it again afterwards, which is why
            ' no Open or Close appears in the read methods. The table name given here only labels
            ' the table inside this private DataSet. The procedure that runs comes from
            ' CommandText.
            objDadapter.Fill(objDset, "usp_GetStationInfoByStationWMOCode")
            tblStation = objDset.Tables("usp_GetStationInfoByStationWMOCode")
        Catch ex As Exception
            ' On any failure the method name, an asterisk and spaces, then the exception text are
            ' logged. The exception is not rethrown, and tblStation keeps whatever the caller
            ' passed in.
            WriteLog("GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName*   " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for usp_GetStationLocatin keyed by WMO code, but errors are swallowed without
    ''' logging, so a failure shows only as tblStation staying as it was passed in. A code with no
    ''' match yields an empty table with the result's columns rather than Nothing.
    ''' </summary>
    Public Function GetStationLocatin(ByRef tblStation As DataTable, ByVal wmocode As String) As Double
        Dim objComan As SqlCommand = New SqlCommand
        Dim objconnect As SqlConnection = New SqlConnection
        Dim objDadapter As SqlDataAdapter = New SqlDataAdapter
        Dim objDset As DataSet = New DataSet
        objconnect.ConnectionString = m_Connection.ConnectionString
        objComan.Connection = objconnect
        objComan.CommandType = CommandType.StoredProcedure
        objComan.CommandText = "usp_GetStationLocatin"
        objDadapter.SelectCommand = objComan
        objComan.Parameters.AddWithValue("@wmocode", wmocode)
        Try
            Try
                objDset.Tables("usp_GetStationLocatin").Clear()
            Catch ex As Exception

            End Try
            objDadapter.Fill(objDset, "usp_GetStationLocatin")
            tblStation = objDset.Tables("usp_GetStationLocatin")
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Fills tblStation from usp_tblSamplings_Select_byFuncANDAliasNameANDHour for one WMO code,
    ''' alias name, hour and func. Hour and func are passed as strings, which AddWithValue sends as
    ''' NVarChar, so any parsing or range checking is left to the procedure. Errors are swallowed
    ''' and leave tblStation unchanged.
    ''' </summary>
    Public Function GetGettblSamplings_Select_byFuncANDAliasNameANDhour(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String, ByVal hour As String, ByVal func As String) As Double
        Dim objComan As SqlCommand = New SqlCommand
        Dim objconnect As SqlConnection = New SqlConnection
        Dim objDadapter As SqlDataAdapter = New SqlDataAdapter
        Dim objDset As DataSet = New DataSet
        objconnect.ConnectionString = m_Connection.ConnectionString
        objComan.Connection = objconnect
        objComan.CommandType = CommandType.StoredProcedure
        objComan.CommandText = "usp_tblSamplings_Select_byFuncANDAliasNameANDHour"
        objDadapter.SelectCommand = objComan
        objComan.Parameters.AddWithValue("@Aliasname", aliasname)
        objComan.Parameters.AddWithValue("@wmocode", wmocode)
        objComan.Parameters.AddWithValue("@hour", hour)
        objComan.Parameters.AddWithValue("@func", func)

        Try
            Try
                objDset.Tables("tblSamplings_Select_byFuncANDAliasNameANDHou").Clear()
            Catch ex As Exception

            End Try
            objDadapter.Fill(objDset, "tblSamplings_Select_byFuncANDAliasNameANDHou")
            tblStation = objDset.Tables("tblSamplings_Select_byFuncANDAliasNameANDHou")
        Catch ex As Exception

        End Try
    End Function
    Public Function GetGettblSamplings_Select_byFuncANDAliasNameANDMin(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String, ByVal min As String, ByVal func As String) As Double
        Dim objComan As SqlCommand = New SqlCommand
        Dim objconnect As SqlConnection = New SqlConnection
        Dim objDadapter As SqlDataAdapter = New SqlDataAdapter
        Dim objDset As DataSet = New DataSet
        objconnect.ConnectionString = m_Connection.ConnectionString
        objComan.Connection = objconnect
        objComan.CommandType = CommandType.StoredProcedure
        objComan.CommandText = "usp_tblSamplings_Select_byFuncANDAliasNameANDMin"
        objDadapter.SelectCommand = objComan
        objComan.Parameters.AddWithValue("@Aliasname", aliasname)
        objComan.Parameters.AddWithValue("@wmocode", wmocode)
        objComan.Parameters.AddWithValue("@Min", min)
        objComan.Parameters.AddWithValue("@func", func)
        Try
            Try
                objDset.Tables("tblSamplings_Select_byFuncANDAliasNameANDMin").Clear()
            Catch ex As Exception

            End Try
            objDadapter.Fill(objDset, "tblSamplings_Select_byFuncANDAliasNameANDMin")
            tblStation = objDset.Tables("tblSamplings_Select_byFuncANDAliasNameANDMin")
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Sends the first row of tblUser, including its UserID, to usp_tbluser_Update. No group value
    ''' is sent. ExecuteNonQuery's row count is discarded, and errors propagate after the connection
    ''' is closed.
    ''' </summary>
    Public Sub UpdateIntotblUser(ByVal tblUser As DataTable)
        Dim objParam As SqlCommand
        objParam = New SqlCommand
        Dim objconn As SqlConnection
        objconn = New SqlConnection
        objconn.ConnectionString = m_Connection.ConnectionString
        objParam.Connection = objconn
        objParam.CommandType = CommandType.StoredProcedure
        objParam.CommandText = "usp_tbluser_Update"
        objParam.Parameters.AddWithValue("@UserName", tblUser.Rows(0).Item("UserName"))
        objParam.Parameters.AddWithValue("@UserPassword", tblUser.Rows(0).Item("UserPassword"))
        objParam.Parameters.AddWithValue("@UserEmail", tblUser.Rows(0).Item("UserEmail"))
        objParam.Parameters.AddWithValue("@UserMobile", tblUser.Rows(0).Item("UserMobile"))
        objParam.Parameters.AddWithValue("@UserTel", tblUser.Rows(0).Item("UserTel"))
        objParam.Parameters.AddWithValue("@UserIP", tblUser.Rows(0).Item("UserIP"))
        objParam.Parameters.AddWithValue("@Userport", tblUser.Rows(0).Item("Userport"))
        objParam.Parameters.AddWithValue("@UserID", tblUser.Rows(0).Item("UserID"))

        objconn.Open()
        Try
            objParam.ExecuteNonQuery()
        Finally
            objconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes through usp_tblGroup_DeleteRow by group ID alone. As in DeleteFromtblUser, the
    ''' connection is opened before the Try and closed in the Finally, and errors are not caught.
    ''' </summary>
    Public Sub DeleteFromtblGroup(ByVal GroupID As Int64)
        Dim objCon As SqlConnection
        Dim objParam As SqlCommand
        objParam = New SqlCommand
        objCon = New SqlConnection
        objCon.ConnectionString = m_Connection.ConnectionString
        objParam.Connection = objCon
        objCon.Open()
        objParam.CommandType = CommandType.StoredProcedure
        objParam.CommandText = "usp_tblGroup_DeleteRow"
        objParam.Parameters.AddWithValue("@GroupID", GroupID)
        Try
            objParam.ExecuteNonQuery()
        Finally
            objCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the first row of tblStation to usp_tblStations_Update, taking StationID from the
    ''' argument rather than the table. The parameters are added in a different order from
    ''' InSertInToTblStation, which does no harm because stored-procedure parameters bind by name.
    ''' </summary>
    Public Function usp_tblStations_Update(ByVal tblStation As DataTable, ByVal StationID As Int64) As Int64
        Dim objParam As SqlCommand
        objParam = New SqlCommand
        Dim objconn As SqlConnection
        objconn = New SqlConnection

        objconn.ConnectionString = m_Connection.ConnectionString
        objParam.Connection = objconn
        objParam.CommandType = CommandType.StoredProcedure
        objParam.CommandText = "usp_tblStations_Update"
        objParam.Parameters.AddWithValue("@stationID", StationID)
        objParam.Parameters.AddWithValue("@WMOCODE", tblStation.Rows(0).Item("WMOCODE"))
        objParam.Parameters.AddWithValue("@IKAOCode", tblStation.Rows(0).Item("IKAOCode"))
        objParam.Parameters.AddWithValue("@StationName", tblStation.Rows(0).Item("StationName"))
        objParam.Parameters.AddWithValue("@GPSLongitude", tblStation.Rows(0).Item("GPSLongitude"))
        objParam.Parameters.AddWithValue("@GPSLatitude", tblStation.Rows(0).Item("GPSLatitude"))
        objParam.Parameters.AddWithValue("@GPSHeight", tblStation.Rows(0).Item("GPSHeight"))

        objParam.Parameters.AddWithValue("@Password", tblStation.Rows(0).Item("Password"))
        objParam.Parameters.AddWithValue("@Address", tblStation.Rows(0).Item("Address"))
        objParam.Parameters.AddWithValue("@PhoneNo", tblStation.Rows(0).Item("PhoneNo"))
        objParam.Parameters.AddWithValue("@CellPhone", tblStation.Rows(0).Item("CellPhone"))
        objParam.Parameters.AddWithValue("@IP", tblStation.Rows(0).Item("IP"))
        objParam.Parameters.AddWithValue("@Port", tblStation.Rows(0).Item("Port"))
        objParam.Parameters.AddWithValue("@AdminName", tblStation.Rows(0).Item("AdminName"))
        objParam.Parameters.AddWithValue("@AdminPhone", tblStation.Rows(0).Item("AdminPhone"))
        objParam.Parameters.AddWithValue("@DataFolderAddress", tblStation.Rows(0).Item("DataFolderAddress"))
        objParam.Parameters.AddWithValue("@XCoordination", tblStation.Rows(0).Item("XCoordination"))
        objParam.Parameters.AddWithValue("@YCoordination", tblStation.Rows(0).Item("YCoordination"))
        objParam.Parameters.AddWithValue("@FK_RegionID", tblStation.Rows(0).Item("FK_RegionID"))
        objParam.Parameters.AddWithValue("@FK_TypeOfCommunicationID", tblStation.Rows(0).Item("FK_TypeOfCommunicationID"))
        objParam.Parameters.AddWithValue("@IsSendingSynopMetar", tblStation.Rows(0).Item("IsSendingSynopMetar"))
        objParam.Parameters.AddWithValue("@IssendingMetaData", tblStation.Rows(0).Item("IssendingMetaData"))
        objParam.Parameters.AddWithValue("@IsFirstConfigChanged", tblStation.Rows(0).Item("IsFirstConfigChanged"))
        objParam.Parameters.AddWithValue("@Comment", tblStation.Rows(0).Item("Comment"))
        objParam.Parameters.AddWithValue("@PicAdd", tblStation.Rows(0).Item("PicAdd"))
        objParam.Parameters.AddWithValue("@FK_StationTypeID", tblStation.Rows(0).Item("FK_StationTypeID"))
        ' Active is taken from the row's active column; when the table has no such column the
        ' string "true" is sent, which SQL Server converts to bit 1.
        objParam.Parameters.AddWithValue("@Active", If(tblStation.Columns.Contains("active"), tblStation.Rows(0).Item("active"), "true"))
        ' Returns the number of rows the update changed.
        objconn.Open()
        Try
            Return objParam.ExecuteNonQuery()
        Finally
            objconn.Close()
        End Try
    End Function
 
    ''' <summary>
    ''' Loads every saved formula from usp_tblSavedFormula_SelectAll, a procedure that takes no
    ''' parameters, into tblStation. Any error is swallowed, so a caller that passed Nothing still
    ''' holds Nothing after a failure.
    ''' </summary>
    Public Sub usp_tblSavedFormula_SelectAll(ByRef tblStation As DataTable)

        Dim objComan As SqlCommand = New SqlCommand
        Dim objconnect As SqlConnection = New SqlConnection
        Dim objDadapter As SqlDataAdapter = New SqlDataAdapter
        Dim objDset As DataSet = New DataSet
        objconnect.ConnectionString = m_Connection.ConnectionString


        objComan.Connection = objconnect
        objComan.CommandType = CommandType.StoredProcedure
        objComan.CommandText = "usp_tblSavedFormula_SelectAll"
        objDadapter.SelectCommand = objComan
        Try
            Try
                objDset.Tables("usp_tblSavedFormula_SelectAll").Clear()
            Catch ex As Exception

            End Try

            objDadapter.Fill(objDset, "usp_tblSavedFormula_SelectAll")
            tblStation = objDset.Tables("usp_tblSavedFormula_SelectAll")

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Loads the result of usp_GetStationInfo_Load, which takes no parameters, into tblStation with
    ''' the same silent error handling.
    ''' </summary>
    Public Sub GetStationInfo_Load(ByRef tblStation As DataTable)

        Dim objComan As SqlCommand = New SqlCommand
        Dim objconnect As SqlConnection = New SqlConnection
        Dim objDadapter As SqlDataAdapter = New SqlDataAdapter
        Dim objDset As DataSet = New DataSet
        objconnect.ConnectionString = m_Connection.ConnectionString


        objComan.Connection = objconnect
        objComan.CommandType = CommandType.StoredProcedure
        objComan.CommandText = "usp_GetStationInfo_Load"
        objDadapter.SelectCommand = objComan
        Try
            Try
                objDset.Tables("usp_GetStationInfo_Load").Clear()
            Catch ex As Exception

            End Try

            objDadapter.Fill(objDset, "usp_GetStationInfo_Load")
            tblStation = objDset.Tables("usp_GetStationInfo_Load")

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads the result of usp_GetStationInfoByStationWMOCode for one WMO code. A code that matches
    ''' nothing gives an empty table, while an error leaves tblStation as it was passed in.
    ''' </summary>
    Public Sub GetStationInfoByWMOCode(ByRef tblStation As DataTable, ByVal WMocode As String)

        Dim objComan As SqlCommand = New SqlCommand
        Dim objconnect As SqlConnection = New SqlConnection
        Dim objDadapter As SqlDataAdapter = New SqlDataAdapter
        Dim objDset As DataSet = New DataSet
        objconnect.ConnectionString = m_Connection.ConnectionString


        objComan.Connection = objconnect
        objComan.CommandType = CommandType.StoredProcedure
        objComan.CommandText = "usp_GetStationInfoByStationWMOCode"
        objDadapter.SelectCommand = objComan
        objComan.Parameters.AddWithValue("@WMOCode", WMocode)
        Try
            Try
                objDset.Tables("usp_GetStationInfoByStationWMOCode").Clear()
            Catch ex As Exception

            End Try

            objDadapter.Fill(objDset, "usp_GetStationInfoByStationWMOCode")
            tblStation = objDset.Tables("usp_GetStationInfoByStationWMOCode")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads all communication types into two parallel arrays, so that Name(i) and Code(i) always
    ''' come from the same row. Errors are passed to WriteLog and are not rethrown.
    ''' </summary>
    Public Sub GetCommunicationType(ByRef Name() As String, ByRef Code() As Integer)
        Dim objComan As SqlCommand = New SqlCommand
        Dim objconnect As SqlConnection = New SqlConnection
        Dim objDadapter As SqlDataAdapter = New SqlDataAdapter
        Dim objDset As DataSet = New DataSet
        objconnect.ConnectionString = m_Connection.ConnectionString


        objComan.Connection = objconnect
        objComan.CommandType = CommandType.StoredProcedure
        objDadapter.SelectCommand = objComan

        Try
            objComan.CommandText = "usp_tblTypesOfCommunication_SelectAll"
            Try
                objDset.Tables("usp_tblTypesOfCommunication_SelectAll").Clear()
            Catch ex As Exception

            End Try

            objDadapter.Fill(objDset, "usp_tblTypesOfCommunication_SelectAll")
            ' Each pass resizes both arrays to index + 1 elements while keeping earlier values, so
            ' after three rows both have length 3 whatever size they had on entry. With no rows
            ' the loop body never runs and the arrays come back exactly as passed, possibly
            ' Nothing.
            For index As Integer = 0 To objDset.Tables("usp_tblTypesOfCommunication_SelectAll").Rows.Count - 1
                ReDim Preserve Name(index)
                ReDim Preserve Code(index)
                ' The cells are converted implicitly, so a NULL name or ID throws
                ' InvalidCastException, which the Catch logs. The arrays are then already sized to
                ' include the failing row, but that row's entries may be unset.
                Name(index) = objDset.Tables("usp_tblTypesOfCommunication_SelectAll").Rows(index).Item("TypeOfCommunicationName")
                Code(index) = objDset.Tables("usp_tblTypesOfCommunication_SelectAll").Rows(index).Item("TypeOfCommunicationID")
            Next

        Catch ex As Exception
            WriteLog("GetCommunicationType*   " & ex.Message)
        End Try
    End Sub


End Class
