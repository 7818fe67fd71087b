' Turns connection settings into one SQL Server connection string, read back through
' ConnectionString. The string is parsed from a whole string, or assembled from server and
' database with either a SQL login or Windows authentication, and a connect time-out of 15 seconds
' by default.
Imports System.Data.SqlClient

''' <summary>
''' Builds and holds the ICSDB connection string that every clsDataBase hands out: either a whole
''' string, or one made from server, database, login and time-out.
''' </summary>
Public Class clsConnection
    Private m_Builder As SqlConnectionStringBuilder

    ''' <summary>
    ''' The builder parses the string at once, so an unknown keyword or malformed string throws
    ''' ArgumentException here rather than at first use.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String)
        m_Builder = New SqlConnectionStringBuilder(ConnectionString)
    End Sub

    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, ByVal USERID As String, _
                   ByVal Password As String, Optional ByVal TimeOut As Integer = 15)
        m_Builder = New SqlConnectionStringBuilder
        m_Builder.DataSource = ServerName
        m_Builder.InitialCatalog = DataSource
        m_Builder.UserID = USERID
        m_Builder.Password = Password
        m_Builder.ConnectTimeout = TimeOut
    End Sub

    ''' <summary>
    ''' With no login given, IntegratedSecurity makes connections use the Windows account the
    ''' process runs under.
    ''' </summary>
    Public Sub New(ByVal ServerName As String, ByVal DataSource As String, Optional ByVal TimeOut As Integer = 15)
        m_Builder = New SqlConnectionStringBuilder
        m_Builder.DataSource = ServerName
        m_Builder.InitialCatalog = DataSource
        m_Builder.IntegratedSecurity = True
        m_Builder.ConnectTimeout = TimeOut
    End Sub

    ''' <summary>
    ''' Returns the builder's rebuilt string, so keywords can differ from the caller's; for example
    ''' "Server=X" comes back as "Data Source=X".
    ''' </summary>
    Public ReadOnly Property ConnectionString() As String
        Get
            Return m_Builder.ConnectionString
        End Get
    End Property

    ''' <summary>
    ''' Returns DataSource: either the ServerName argument or the server parsed from a whole string.
    ''' </summary>
    Public ReadOnly Property ServerName() As String
        Get
            Return m_Builder.DataSource
        End Get
    End Property
End Class
