' Runs SQL Server stored procedures that look up samplings and FRC records for a WMO code, and
' hands each result back to the caller as a DataTable. Every method follows one pattern: it builds
' a fresh adapter, dataset, connection and command, binds the caller's filters by name, lets the
' adapter fill one named table, and assigns that table to the ByRef argument. No state is shared
' between calls apart from the connection string read from DatabaseLayer, so the methods can be
' called in any order. Callers learn the outcome only from the returned code.
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.SqlClient
Imports System.IO.Directory
Imports WindowsService1.mduMain

Partial Public Class clsDataBase

    ''' <summary>
    ''' Fills tblSensors with the rows usp_tblSamplings_DateTime_Monthly_wind_max returns for one
    ''' WMO code, sensor alias, month, year, day and date. The function has no As clause, so its
    ''' result comes back as an Object holding the Integer 0 or 3.
    ''' </summary>
    Public Function tblSamplings_DateTime_Monthly_windD(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal MonthNum As Integer, ByVal year As Integer, ByVal day As String, ByVal datetimes As Date)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim conn As New SqlConnection
        ' The connection string is read on every call, so a change to
        ' DatabaseLayer.ConnectionString takes effect from the next query. The connection is never
        ' opened here because Fill opens and closes it.
        conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim com As New SqlCommand
        com.Connection = conn
        ' StoredProcedure makes CommandText a procedure name and sends the parameters by name, so
        ' each name given to AddWithValue must match one that the procedure declares.
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblSamplings_DateTime_Monthly_wind_max"
            ' AddWithValue infers the SQL type from the .NET value. A String goes as nvarchar, an
            ' Integer as int and a Date as datetime, so MonthNum and year go as int here while day
            ' goes as text.
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            com.Parameters.AddWithValue("@MonthNum", MonthNum)
            com.Parameters.AddWithValue("@year", year)
            com.Parameters.AddWithValue("@day", day)
            ' The name @dateteimes is sent exactly as written. The procedure has to declare the
            ' same spelling, otherwise the call throws and the method returns 3.
            com.Parameters.AddWithValue("@dateteimes", datetimes)

            Try
                ' Set1 was created empty above, so Tables returns Nothing for this name and Clear
                ' raises a NullReferenceException. The empty Catch swallows it, so only errors
                ' from the query itself reach the outer Catch.
                Set1.Tables("tblSamplings_DateTime_Monthly_windD").Clear()
            Catch ex As Exception

            End Try
            ' Fill opens the closed connection, runs the procedure, creates a table under this
            ' name from the first result set, and then closes the connection. If the procedure
            ' returns more result sets, they are added as extra tables with numeric suffixes, and
            ' those are never handed back.
            Adapter.Fill(Set1, "tblSamplings_DateTime_Monthly_windD")
            ' If the procedure returns no result set at all, Fill creates no table. tblSensors
            ' then becomes Nothing while the method still returns 0.
            tblSensors = Set1.Tables("tblSamplings_DateTime_Monthly_windD")
        Catch ex As Exception
            ' Any failure lands here, whether from the connection, a timeout or a parameter
            ' mismatch. tblSensors is then never assigned and keeps whatever the caller passed in,
            ' so callers must check the code before using the table.
            Return 3
        End Try
        ' 0 is the success code shared by every method in this file.
        Return 0
    End Function

    ''' <summary>
    ''' Returns rows for one WMO code between two bounds. The bounds arrive as strings and are sent
    ''' as nvarchar, so any conversion to a date is left to the procedure and the server's settings.
    ''' </summary>
    Public Function tblSamplings_DateTime_TextBoxs(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim Adapter As New SqlDataAdapter
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblSamplings_DateTime_TextBoxs"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                Set1.Tables("tblSamplings_DateTime_TextBoxs").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblSamplings_DateTime_TextBoxs")
            tblSensors = Set1.Tables("tblSamplings_DateTime_TextBoxs")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblSamplings_DateTime_TextBoxsWD(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim Adapter As New SqlDataAdapter
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblSamplings_DateTime_TextBoxswd"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SenAliasName", senaliasname)
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                Set1.Tables("tblSamplings_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblSamplings_DateTime_TextBoxsWD")
            tblSensors = Set1.Tables("tblSamplings_DateTime_TextBoxsWD")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Calls usp_tblFRC_RadMean with the same four string filters as the range methods around it.
    ''' The first result set comes back under the table name tblFRC_RadMean.
    ''' </summary>
    Public Function usp_tblFRC_RadMean(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim Adapter As New SqlDataAdapter
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_RadMean"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SenAliasName", senaliasname)
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                Set1.Tables("tblFRC_RadMean").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_RadMean")
            tblSensors = Set1.Tables("tblFRC_RadMean")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblSampling_GetMinTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblSampling_GetMinTemp"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SampleDate", SampleDate)
            Try
                Set1.Tables("tblSampling_GetMinTemp").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblSampling_GetMinTemp")
            tblSensors = Set1.Tables("tblSampling_GetMinTemp")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblFRC_GetMinTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_GetMinTemp"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SampleDate", SampleDate)
            Try
                Set1.Tables("tblFRC_GetMinTemp").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_GetMinTemp")
            tblSensors = Set1.Tables("tblFRC_GetMinTemp")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblFRC_GetMaxTemp(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_GetMaxTemp"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            ' Unlike tblFRC_GetMinTemp, this method binds the date argument to @FRCDate. Since
            ' parameters match by name, renaming either side breaks the call.
            com.Parameters.AddWithValue("@FRCDate", SampleDate)
            Try
                Set1.Tables("tblFRC_GetMaxTemp").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_GetMaxTemp")
            tblSensors = Set1.Tables("tblFRC_GetMaxTemp")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblFRC_GetMinTemp_Nouality(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_GetMinTemp_Nouality"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@FRCDate", SampleDate)
            Try
                Set1.Tables("tblFRC_GetMinTemp").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_GetMinTemp")
            tblSensors = Set1.Tables("tblFRC_GetMinTemp")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Mirrors tblFRC_GetMinTemp_Nouality for the maximum, filling a table named tblFRC_GetMaxTemp
    ''' in its own DataSet.
    ''' </summary>
    Public Function tblFRC_GetMaxTemp_Nouality(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDate As String)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_GetMaxTemp_Nouality"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@FRCDate", SampleDate)
            Try
                Set1.Tables("tblFRC_GetMaxTemp").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_GetMaxTemp")
            tblSensors = Set1.Tables("tblFRC_GetMaxTemp")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblSampling_WindSpeedMax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDateTime As Date)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblSampling_WindSpeedMax"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SampleDateTime", SampleDateTime)
            Try
                ' The result table is named tblSampling_GetMinTemp. That name exists only inside
                ' this local DataSet, and the caller sees it only through the returned table's
                ' TableName.
                Set1.Tables("tblSampling_GetMinTemp").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblSampling_GetMinTemp")
            tblSensors = Set1.Tables("tblSampling_GetMinTemp")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblFRC_WindSpeedMax(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SampleDateTime As Date)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_WindSpeedMax"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SampleDateTime", SampleDateTime)
            Try
                Set1.Tables("tblFRC_WindSpeedMax").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_WindSpeedMax")
            tblSensors = Set1.Tables("tblFRC_WindSpeedMax")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblFRC_GetValue4WindDirection(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal sampleDateTime1 As String, ByVal sampleDateTime2 As String)
        Dim Adapter As New SqlDataAdapter
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_GetValue4WindDirection"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@sampleDateTime1", sampleDateTime1)
            com.Parameters.AddWithValue("@sampleDateTime2", sampleDateTime2)
            Try
                Set1.Tables("tblFRC_GetValue4WindDirection").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_GetValue4WindDirection")
            tblSensors = Set1.Tables("tblFRC_GetValue4WindDirection")
        Catch ex As Exception
            ' This method returns 2 on failure, where the rest of the file uses 3. A caller
            ' comparing against 3 would treat this failure as success, while comparing against 0
            ' catches every method here.
            Return 2
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs a range query with a sensor alias against usp_tblFRC_ImportantParameters_Max. All four
    ''' filters are sent as nvarchar.
    ''' </summary>
    Public Function tblFRC_ImportantParameters_Max(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal SenAliasName As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim Adapter As New SqlDataAdapter
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_ImportantParameters_Max"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SenAliasName", SenAliasName)
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                Set1.Tables("tblFRC_ImportantParameters_Max").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_ImportantParameters_Max")
            tblSensors = Set1.Tables("tblFRC_ImportantParameters_Max")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Is the FRC form of tblSamplings_DateTime_TextBoxsWD, with the same four filters and a table
    ''' name matching the method.
    ''' </summary>
    Public Function tblFRC_DateTime_TextBoxsWD(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim Adapter As New SqlDataAdapter
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_DateTime_TextBoxsWD"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SenAliasName", senaliasname)
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                Set1.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_DateTime_TextBoxsWD")
            tblSensors = Set1.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    Public Function tblFRC_DateTime_TextBoxsWD_NoQulity(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal StartDateTime As String, ByVal EndDateTime As String)
        Dim Adapter As New SqlDataAdapter
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRC_DateTime_TextBoxsWD_NoQulity"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SenAliasName", senaliasname)
            com.Parameters.AddWithValue("@StartDateTime", StartDateTime)
            com.Parameters.AddWithValue("@EndDateTime", EndDateTime)
            Try
                ' The _NoQulity rows are stored under tblFRC_DateTime_TextBoxsWD, the same table
                ' name tblFRC_DateTime_TextBoxsWD uses. A caller cannot tell the two results apart
                ' by TableName.
                Set1.Tables("tblFRC_DateTime_TextBoxsWD").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRC_DateTime_TextBoxsWD")
            tblSensors = Set1.Tables("tblFRC_DateTime_TextBoxsWD")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs a monthly FRC query. Unlike tblSamplings_DateTime_Monthly_windD, this method takes
    ''' MonthNum and Year as strings, so AddWithValue sends them as nvarchar rather than int.
    ''' </summary>
    Public Function tblFRCs_DateTime_Monthly(ByRef tblSensors As DataTable, ByVal WMOCode As String, ByVal senaliasname As String, ByVal MonthNum As String, ByVal Year As String)
        Dim Adapter As New SqlDataAdapter
        Dim conn As New SqlConnection
        conn.ConnectionString = DatabaseLayer.ConnectionString
        Dim Set1 As New DataSet
        Dim com As New SqlCommand
        com.Connection = conn
        com.CommandType = CommandType.StoredProcedure
        Adapter.SelectCommand = com
        Try
            com.CommandText = "usp_tblFRCs_DateTime_Monthly"
            com.Parameters.AddWithValue("@WMOCode", WMOCode)
            com.Parameters.AddWithValue("@SenAliasName", senaliasname)
            ' Any conversion to a number is left to the procedure. For example, "07" and "7" both
            ' reach it as text, and a non-numeric month fails only on the server, returning 3.
            com.Parameters.AddWithValue("@MonthNum", MonthNum)
            com.Parameters.AddWithValue("@year", Year)
            Try
                Set1.Tables("tblFRCs_DateTime_Monthly").Clear()
            Catch ex As Exception

            End Try
            Adapter.Fill(Set1, "tblFRCs_DateTime_Monthly")
            tblSensors = Set1.Tables("tblFRCs_DateTime_Monthly")
        Catch ex As Exception
            Return 3
        End Try
        Return 0
    End Function


End Class
