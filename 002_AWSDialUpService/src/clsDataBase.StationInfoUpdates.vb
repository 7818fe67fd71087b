' Wraps SQL Server stored procedures that read station, sampling, formula, region and
' communication-type data, and that update users, groups and station records. Each method builds
' its own SqlConnection from m_Connection's connection string and a StoredProcedure SqlCommand
' with named parameters, so no connection stays open between calls. Readers fill a fresh DataSet
' through a SqlDataAdapter and return the table through a ByRef DataTable, or copy rows into ByRef
' arrays. Most readers swallow errors, which leaves the caller's variable unchanged. Writers open
' the connection, run ExecuteNonQuery and close the connection in Finally, so exceptions still
' reach the caller. Several methods take the station code from stWmocode or the registry instead
' of from a parameter.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class clsDataBase


    ''' <summary>
    ''' Runs usp_GetStationLocatin for one WMO code and returns the rows through tblStation. The
    ''' Double result is never assigned, so callers always receive 0. Any failure is discarded, and
    ''' tblStation keeps the value it had on entry.
    ''' </summary>
    Public Function GetStationLocatin(ByRef tblStation As DataTable, ByVal wmocode As String) As Double

        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet()

        ' Only the connection string is copied from m_Connection. This method works on its own
        ' SqlConnection object.
        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_GetStationLocatin"
        da1.SelectCommand = com1

        com1.Parameters.AddWithValue("@wmocode", wmocode)

        Try
            Try
                Ds1.Tables("usp_GetStationLocatin").Clear()
            Catch ex As Exception

            End Try


            ' Fill opens the closed connection, reads the result set into a table of this name and
            ' closes the connection again. That is why no explicit Open or Close appears here.
            da1.Fill(Ds1, "usp_GetStationLocatin")

            ' The table goes back to the caller by reference. A result set with no rows yields an
            ' empty table, not Nothing.
            tblStation = Ds1.Tables("usp_GetStationLocatin")

        Catch ex As Exception

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Selects sampling rows for one station, filtered by alias name, hour and function. It follows
    ''' the same contract as GetStationLocatin: the Double result is always 0, errors are swallowed
    ''' and the rows arrive only through tblStation.
    ''' </summary>
    Public Function GettblSamplings_Select_byFuncANDAliasNameANDhour(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String, ByVal hour As String, ByVal func As String) As Double

        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet()

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblSamplings_Select_byFuncANDAliasNameANDHour"
        da1.SelectCommand = com1

        ' Parameters are matched to the procedure by name, so their order here does not matter.
        ' Each name must match the procedure's declaration.
        com1.Parameters.AddWithValue("@Aliasname", aliasname)
        com1.Parameters.AddWithValue("@wmocode", wmocode)
        com1.Parameters.AddWithValue("@hour", hour)
        com1.Parameters.AddWithValue("@func", func)

        Try
            Try
                Ds1.Tables("tblSamplings_Select_byFuncANDAliasNameANDHou").Clear()
            Catch ex As Exception

            End Try


            ' The DataSet table name is only a local key. Fill and the lookup below must use the
            ' identical string, or tblStation is set to Nothing.
            da1.Fill(Ds1, "tblSamplings_Select_byFuncANDAliasNameANDHou")

            tblStation = Ds1.Tables("tblSamplings_Select_byFuncANDAliasNameANDHou")

        Catch ex As Exception

        Finally
        End Try

    End Function

    Public Function GettblSamplings_Select_byFuncANDAliasNameANDMin(ByRef tblStation As DataTable, ByVal wmocode As String, ByVal aliasname As String, ByVal min As String, ByVal func As String) As Double

        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet()

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblSamplings_Select_byFuncANDAliasNameANDMin"
        da1.SelectCommand = com1

        com1.Parameters.AddWithValue("@Aliasname", aliasname)
        com1.Parameters.AddWithValue("@wmocode", wmocode)
        com1.Parameters.AddWithValue("@Min", min)
        com1.Parameters.AddWithValue("@func", func)

        Try
            Try
                Ds1.Tables("tblSamplings_Select_byFuncANDAliasNameANDMin").Clear()
            Catch ex As Exception

            End Try


            da1.Fill(Ds1, "tblSamplings_Select_byFuncANDAliasNameANDMin")

            tblStation = Ds1.Tables("tblSamplings_Select_byFuncANDAliasNameANDMin")

        Catch ex As Exception

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Writes the first row of tblUser back through usp_tbluser_Update, with UserID selecting the
    ''' record. Only Rows(0) is read. An empty table or a missing column throws before any
    ''' connection is opened. SQL errors reach the caller after the connection is closed.
    ''' </summary>
    Public Sub UpdateIntotblUser(ByVal tblUser As DataTable)

        Dim USerCommand As New SqlCommand
        Dim USerConnection As New SqlConnection
        USerConnection.ConnectionString = m_Connection.ConnectionString
        USerCommand.Connection = USerConnection
        USerCommand.CommandType = CommandType.StoredProcedure
        USerCommand.CommandText = "usp_tbluser_Update"
        ' A DBNull cell is passed to the procedure as SQL NULL by AddWithValue.
        USerCommand.Parameters.AddWithValue("@Username", tblUser.Rows(0)("Username"))
        USerCommand.Parameters.AddWithValue("@UserPassword", tblUser.Rows(0)("UserPassword"))
        USerCommand.Parameters.AddWithValue("@UserEmail", tblUser.Rows(0)("UserEmail"))
        USerCommand.Parameters.AddWithValue("@UserMobile", tblUser.Rows(0)("UserMobile"))
        USerCommand.Parameters.AddWithValue("@UserTel", tblUser.Rows(0)("UserTel"))
        USerCommand.Parameters.AddWithValue("@UserIP", tblUser.Rows(0)("UserIP"))
        USerCommand.Parameters.AddWithValue("@Userport", tblUser.Rows(0)("Userport"))
        USerCommand.Parameters.AddWithValue("@UserID", tblUser.Rows(0)("UserID"))

        ' Because the connection opens only after every parameter is built, a malformed row never
        ' gets as far as opening a connection.
        USerConnection.Open()
        Try
            USerCommand.ExecuteNonQuery()
        Finally
            USerConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the first-time user update for UserID, paired with the station code held in the
    ''' class-level stWmocode. Whatever stWmocode holds at call time is what gets sent, since it is
    ''' not a parameter.
    ''' </summary>
    Public Sub UpdateIntotblUser_FirstTime(ByVal UserID As Long)

        Dim USerCommand As New SqlCommand
        Dim USerConnection As New SqlConnection
        USerConnection.ConnectionString = m_Connection.ConnectionString
        USerConnection.Open()
        USerCommand.Connection = USerConnection
        USerCommand.CommandType = CommandType.StoredProcedure
        USerCommand.CommandText = "usp_tbluser_Update__FirstTime"
        USerCommand.Parameters.AddWithValue("@wmocode", stWmocode)
        USerCommand.Parameters.AddWithValue("@UserID", UserID)

        ' Finally closes the connection whether or not the procedure raises an error. The
        ' exception itself still reaches the caller.
        Try
            USerCommand.ExecuteNonQuery()
        Finally
            USerConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes one group row by ID. Deleting an ID that does not exist is not reported, because the
    ''' affected-row count from ExecuteNonQuery is discarded.
    ''' </summary>
    Public Sub DeleteFromtblGroup(ByVal GroupID As Long)

        Dim cmdGroup As New SqlCommand
        Dim conGroup As New SqlConnection
        conGroup.ConnectionString = m_Connection.ConnectionString
        cmdGroup.Connection = conGroup
        conGroup.Open()

        cmdGroup.CommandType = CommandType.StoredProcedure
        cmdGroup.CommandText = "usp_tblGroup_DeleteRow"
        cmdGroup.Parameters.AddWithValue("@GroupID", GroupID)

        Try
            cmdGroup.ExecuteNonQuery()
        Finally
            conGroup.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Full station update: every named column of the first row of tblStation is sent, with
    ''' StationID passed separately as the key rather than read from the row. A table lacking any of
    ''' these columns throws before the connection opens.
    ''' </summary>
    Public Function usp_tblStations_Update(ByVal tblStation As DataTable, ByVal StationID As Long) As Long
        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblStations_Update"

        com1.Parameters.AddWithValue("@stationID", StationID)
        ' Columns are looked up by name, so their position in tblStation does not matter, only
        ' that each one exists.
        com1.Parameters.AddWithValue("@WMOCODE", tblStation.Rows(0)("WMOCODE"))
        com1.Parameters.AddWithValue("@IKAOCode", tblStation.Rows(0)("IKAOCode"))
        com1.Parameters.AddWithValue("@StationName", tblStation.Rows(0)("StationName"))
        com1.Parameters.AddWithValue("@GPSLongitude", tblStation.Rows(0)("GPSLongitude"))
        com1.Parameters.AddWithValue("@GPSLatitude", tblStation.Rows(0)("GPSLatitude"))
        com1.Parameters.AddWithValue("@GPSHeight", tblStation.Rows(0)("GPSHeight"))
        com1.Parameters.AddWithValue("@Password", tblStation.Rows(0)("Password"))
        com1.Parameters.AddWithValue("@Address", tblStation.Rows(0)("Address"))
        com1.Parameters.AddWithValue("@PhoneNo", tblStation.Rows(0)("PhoneNo"))
        com1.Parameters.AddWithValue("@CellPhone", tblStation.Rows(0)("CellPhone"))
        com1.Parameters.AddWithValue("@IP", tblStation.Rows(0)("IP"))
        com1.Parameters.AddWithValue("@Port", tblStation.Rows(0)("Port"))
        com1.Parameters.AddWithValue("@AdminName", tblStation.Rows(0)("AdminName"))
        com1.Parameters.AddWithValue("@AdminPhone", tblStation.Rows(0)("AdminPhone"))
        com1.Parameters.AddWithValue("@DataFolderAddress", tblStation.Rows(0)("DataFolderAddress"))
        com1.Parameters.AddWithValue("@XCoordination", tblStation.Rows(0)("XCoordination"))
        com1.Parameters.AddWithValue("@YCoordination", tblStation.Rows(0)("YCoordination"))
        com1.Parameters.AddWithValue("@FK_RegionID", tblStation.Rows(0)("FK_RegionID"))
        com1.Parameters.AddWithValue("@FK_TypeOfCommunicationID", tblStation.Rows(0)("FK_TypeOfCommunicationID"))
        com1.Parameters.AddWithValue("@IssendingMetaData", tblStation.Rows(0)("IssendingMetaData"))
        com1.Parameters.AddWithValue("@IsFirstConfigChanged", tblStation.Rows(0)("IsFirstConfigChanged"))
        com1.Parameters.AddWithValue("@IsSendingStandardReports", tblStation.Rows(0)("IsSendingStandardReports"))
        com1.Parameters.AddWithValue("@Comment", tblStation.Rows(0)("Comment"))
        com1.Parameters.AddWithValue("@PicAdd", tblStation.Rows(0)("PicAdd"))
        com1.Parameters.AddWithValue("@FK_StationTypeID", tblStation.Rows(0)("FK_StationTypeID"))
        ' Active is taken from the row's active column; a table without that column sends the
        ' string "true", which SQL Server converts to bit 1. Returns the number of rows updated.
        com1.Parameters.AddWithValue("@Active", If(tblStation.Columns.Contains("active"), tblStation.Rows(0)("active"), "true"))
        ' Every parameter is bound before opening. Finally closes the connection even when the
        ' procedure fails, and the exception still propagates.
        con1.Open()
        Try
            Return com1.ExecuteNonQuery()
        Finally
            con1.Close()
        End Try

    End Function

    ''' <summary>
    ''' Overload that sends only the station code and GPS height to the same usp_tblStations_Update
    ''' procedure, with WMOCODE as a Long. No value is returned, so the Long result is always 0.
    ''' </summary>
    Public Function usp_tblStations_Update(ByVal Height As Double, ByVal WMOCODE As Long) As Long
        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        con1.Open()
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblStations_Update"

        com1.Parameters.AddWithValue("@WMOCODE", WMOCODE)
        com1.Parameters.AddWithValue("@GPSHeight", Height)
        Try
            com1.ExecuteNonQuery()
        Finally
            con1.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sets a station's IP and port by WMO code. The Long return value is never assigned, so
    ''' callers get 0. Errors from the procedure reach the caller after the connection is closed.
    ''' </summary>
    Public Function usp_tblStations_Update_IPPort(ByVal WMOCODE As Long, ByVal ip As String, ByVal port As Integer) As Long
        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        con1.Open()
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblStations_Update_IPPort"

        com1.Parameters.AddWithValue("@WMOCODE", WMOCODE)
        com1.Parameters.AddWithValue("@IP", ip)
        com1.Parameters.AddWithValue("@Port", port)
        Try
            com1.ExecuteNonQuery()
        Finally
            con1.Close()
        End Try

    End Function

    ''' <summary>
    ''' Changes the communication type of the station whose WMO code is read from the registry
    ''' through GetRegKey. The station is not chosen by the caller. The Long result is always 0.
    ''' </summary>
    Public Function usp_tblStations_Update_communication(ByVal comunicationID As Long) As Long
        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        con1.Open()
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblStations_Update_communication"

        ' The registry value is read on every call, so a changed setting is used by the next
        ' update.
        com1.Parameters.AddWithValue("@WMOCODE", GetRegKey("Software\Lordabex\AWS\Config", "WMOCode"))
        com1.Parameters.AddWithValue("@FK_TypeOfCommunicationID", comunicationID)
        Try
            com1.ExecuteNonQuery()
        Finally
            con1.Close()
        End Try

    End Function

    ''' <summary>
    ''' Works like the ID version but passes the communication type's name instead of its ID. The
    ''' station again comes from the registry, and the Long result is always 0.
    ''' </summary>
    Public Function usp_tblStations_Update_communication_byName(ByVal TypeOfCommunication As String) As Long
        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection


        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        con1.Open()
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblStations_Update_communication_byName"

        com1.Parameters.AddWithValue("@WMOCODE", GetRegKey("Software\Lordabex\AWS\Config", "WMOCode"))
        com1.Parameters.AddWithValue("@TypeOfCommunication", TypeOfCommunication)
        Try
            com1.ExecuteNonQuery()
        Finally
            con1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads every row of usp_tblSavedFormula_SelectAll, with no filter, into the ByRef table.
    ''' Errors are swallowed, which leaves the table unchanged.
    ''' </summary>
    Public Sub usp_tblSavedFormula_SelectAll(ByRef tblStation As DataTable)


        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet()

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblSavedFormula_SelectAll"
        da1.SelectCommand = com1


        Try
            Try
                Ds1.Tables("usp_tblSavedFormula_SelectAll").Clear()
            Catch ex As Exception

            End Try


            da1.Fill(Ds1, "usp_tblSavedFormula_SelectAll")

            tblStation = Ds1.Tables("usp_tblSavedFormula_SelectAll")

        Catch ex As Exception

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Fills tblStation with the result of usp_GetStationInfo_Load for one WMO code. Failures are
    ''' discarded, as in the other table readers.
    ''' </summary>
    Public Sub GetStationInfo_Load(ByRef tblStation As DataTable, ByVal wmocode As String)


        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet()

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        ' Adding the parameter before setting CommandText has no effect on the call. The parameter
        ' collection is only bound to the procedure when Fill executes it.
        com1.Parameters.AddWithValue("@wmocode", wmocode)
        com1.CommandText = "usp_GetStationInfo_Load"
        da1.SelectCommand = com1


        Try
            Try
                Ds1.Tables("usp_GetStationInfo_Load").Clear()
            Catch ex As Exception

            End Try


            da1.Fill(Ds1, "usp_GetStationInfo_Load")

            tblStation = Ds1.Tables("usp_GetStationInfo_Load")

        Catch ex As Exception

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Looks up province rows for a WMO code. Like the other readers, it returns through tblStation
    ''' and hides any exception.
    ''' </summary>
    Public Sub usp_Get_Province_By_WMOCode(ByRef tblStation As DataTable, ByVal wmocode As String)


        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet()

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        com1.Parameters.AddWithValue("@wmocode", wmocode)
        com1.CommandText = "usp_Get_Province_By_WMOCode"
        da1.SelectCommand = com1


        Try
            Try
                Ds1.Tables("usp_Get_Province_By_WMOCode").Clear()
            Catch ex As Exception

            End Try


            da1.Fill(Ds1, "usp_Get_Province_By_WMOCode")

            tblStation = Ds1.Tables("usp_Get_Province_By_WMOCode")

        Catch ex As Exception

        Finally
        End Try

    End Sub

    Public Sub GetStationInfoByWMOCode(ByRef tblStation As DataTable, ByVal WMocode As String)


        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet()

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_GetStationInfoByStationWMOCode"
        da1.SelectCommand = com1

        com1.Parameters.AddWithValue("@WMOCode", WMocode)

        Try
            Try
                Ds1.Tables("usp_GetStationInfoByStationWMOCode").Clear()
            Catch ex As Exception

            End Try


            da1.Fill(Ds1, "usp_GetStationInfoByStationWMOCode")

            tblStation = Ds1.Tables("usp_GetStationInfoByStationWMOCode")

        Catch ex As Exception

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Lists stations with their region, filtered by the class-level stWmocode rather than by a
    ''' parameter. The result therefore depends on what stWmocode holds at call time.
    ''' </summary>
    Public Sub usp_tblStations_Select_withRegion(ByRef tblStation As DataTable)


        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet()

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        com1.CommandText = "usp_tblStations_Select_withRegion"
        com1.Parameters.AddWithValue("@WMOCode", stWmocode)

        da1.SelectCommand = com1


        Try
            Try
                Ds1.Tables("usp_tblStations_Select_withRegion").Clear()
            Catch ex As Exception

            End Try


            da1.Fill(Ds1, "usp_tblStations_Select_withRegion")

            tblStation = Ds1.Tables("usp_tblStations_Select_withRegion")

        Catch ex As Exception

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Fills two parallel arrays from usp_tblTypesOfCommunication_SelectAll, so Name(i) and Code(i)
    ''' come from the same row. Unlike the table readers, this method rethrows errors.
    ''' </summary>
    Public Sub GetCommunicationType(ByRef Name() As String, ByRef Code() As Integer)
        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet
        Dim index As Integer
        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        da1.SelectCommand = com1
        Try
            com1.CommandText = "usp_tblTypesOfCommunication_SelectAll"
            Try
                Ds1.Tables("usp_tblTypesOfCommunication_SelectAll").Clear()
            Catch ex As Exception

            End Try


            da1.Fill(Ds1, "usp_tblTypesOfCommunication_SelectAll")

            ' Each pass grows both arrays by one with ReDim Preserve. For three rows they reach
            ' upper bounds 0, 1 and then 2, ending with three elements each. With zero rows the
            ' loop never runs, and the arrays keep whatever they held on entry.
            For index = 0 To Ds1.Tables("usp_tblTypesOfCommunication_SelectAll").Rows.Count - 1
                ReDim Preserve Name(index)
                ReDim Preserve Code(index)

                ' A DBNull name or ID makes this conversion throw. The catch below passes the error
                ' on, leaving the arrays filled only up to the failing row, with that row's slot
                ' possibly empty.
                Name(index) = Ds1.Tables("usp_tblTypesOfCommunication_SelectAll").Rows(index)("TypeOfCommunicationName")
                Code(index) = Ds1.Tables("usp_tblTypesOfCommunication_SelectAll").Rows(index)("TypeOfCommunicationID")
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Region counterpart of GetCommunicationType: fills ArrayRegionName and RegionCode in row
    ''' order, index for index. Errors are logged instead of rethrown, so the caller cannot tell a
    ''' failure from a short list.
    ''' </summary>
    Public Sub GetRegions(ByRef ArrayRegionName() As String, ByRef RegionCode() As Integer)
        Dim com1 As New SqlCommand
        Dim con1 As New SqlConnection
        Dim da1 As New SqlDataAdapter
        Dim Ds1 As New DataSet
        Dim index As Integer

        con1.ConnectionString = m_Connection.ConnectionString
        com1.Connection = con1
        com1.CommandType = CommandType.StoredProcedure
        da1.SelectCommand = com1
        Try
            com1.CommandText = "usp_tblRegions_SelectAll"
            Try
                Ds1.Tables("GetRegions").Clear()
            Catch ex As Exception

            End Try


            da1.Fill(Ds1, "GetRegions")

            ' As with communication types, the arrays are resized per row. A failure mid-loop
            ' leaves them filled up to the failing row.
            For index = 0 To Ds1.Tables("GetRegions").Rows.Count - 1
                ReDim Preserve ArrayRegionName(index)
                ReDim Preserve RegionCode(index)

                ArrayRegionName(index) = Ds1.Tables("GetRegions").Rows(index)("RegionName")
                RegionCode(index) = Ds1.Tables("GetRegions").Rows(index)("RegionID")
            Next

        Catch ex As Exception
            ' The method name prefixes the logged message so the entry can be traced to this call.
            ' The exception is not passed on.
            WriteLog("GetRegions*   " & ex.Message)
        End Try

    End Sub


End Class
