' Stand-in for the maker's data library Ixtelix.Data (not to be had here): provider names and
' factories, connection-string helpers, database and system information, ODBC data sources.
' Every provider name hands out the stand-in database of StandInDatabase.vb, since SQL Server
' and SQL Anywhere can't run here.
Imports System.Data.Common
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.CompilerServices

Namespace Global.Ixtelix.Data.Core

    ''' <summary>
    ''' The database providers. The short names of /provider: (sql, odbc, oledb) and the names of
    ''' the connection dialog (ADO_*) stand for the same three providers.
    ''' </summary>
    Public Enum ProviderName
        None = 0
        SqlClient = 1
        ODBC = 2
        OLEDB = 3
        Sql = SqlClient
        ADO_SQL = SqlClient
        ADO_ODBC = ODBC
        ADO_OLEDB = OLEDB
    End Enum

    Public Module DbProviderExtensions

        <Extension>
        Public Function CreateDbConnection(provider As ProviderName, connectionString As String) As DbConnection
            Return New StandInDbConnection(connectionString)
        End Function

        <Extension>
        Public Function CreateDbCommand(provider As ProviderName, connection As DbConnection) As DbCommand
            Return connection.CreateCommand()
        End Function

        <Extension>
        Public Function CreateDbConnectionStringBuilder(provider As ProviderName) As DbConnectionStringBuilder
            Select Case provider
                Case ProviderName.SqlClient
                    Return New SqlConnectionStringBuilder()
                Case ProviderName.ODBC
                    Return New OdbcConnectionStringBuilder()
                Case Else
                    ' OLE DB too: Mono does not implement System.Data.OleDb.
                    Return New DbConnectionStringBuilder()
            End Select
        End Function
    End Module

    ''' <summary>Reads the parts of a connection string, whatever the provider calls them.</summary>
    Public Class DbConnectionStringHelper
        Private ReadOnly _builder As New DbConnectionStringBuilder()

        Public Sub New(provider As ProviderName)
        End Sub

        Public Property ConnectionString As String
            Get
                Return _builder.ConnectionString
            End Get
            Set(value As String)
                _builder.ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property DSN As String
            Get
                Return Find("Dsn")
            End Get
        End Property

        Public ReadOnly Property Server As String
            Get
                Return Find("Data Source", "Server", "Host", "Address", "ServerName", "ENG")
            End Get
        End Property

        Public ReadOnly Property Database As String
            Get
                Return Find("Initial Catalog", "Database", "DatabaseName", "DBN")
            End Get
        End Property

        Public ReadOnly Property DatabaseFile As String
            Get
                Return Find("DatabaseFile", "DBF", "AttachDbFilename")
            End Get
        End Property

        Public ReadOnly Property Driver As String
            Get
                Return Find("Driver")
            End Get
        End Property

        Private Function Find(ParamArray keys() As String) As String
            Dim value As Object = Nothing
            For Each key As String In keys
                If _builder.TryGetValue(key, value) AndAlso Not String.IsNullOrWhiteSpace(CStr(value)) Then Return CStr(value)
            Next
            Return ""
        End Function
    End Class

    ''' <summary>
    ''' The ODBC data sources of the stand-in database: a name stands for a database file and its
    ''' driver, kept in the stand-in's data folder.
    ''' </summary>
    Public Module OdbcDataSources

        Public Function ExistOdbcDriver(driverName As String) As Boolean
            Return Not String.IsNullOrWhiteSpace(driverName)
        End Function

        Public Function CreateSqlAnywhereOdbcDsn(dsnName As String, driverName As String, serverName As String, databaseName As String,
                                                 databaseFile As String, startServer As Boolean, description As String,
                                                 integrated As Boolean, autoStop As Boolean) As Boolean
            Dim cs As New OdbcConnectionStringBuilder With {.Driver = driverName}
            cs("ServerName") = serverName
            cs("DatabaseName") = databaseName
            cs("DatabaseFile") = databaseFile
            cs("Description") = description
            File.WriteAllText(DsnPath(dsnName), cs.ConnectionString)
            Return True
        End Function

        Public Function DeleteOdbcDsn(dsnName As String, driverName As String) As Boolean
            Dim path As String = DsnPath(dsnName)
            If Not File.Exists(path) Then Return False
            File.Delete(path)
            Return True
        End Function

        ''' <summary>The connection string a data source stands for, or "" when there is none.</summary>
        Public Function GetDsnConnectionString(dsnName As String) As String
            Dim path As String = DsnPath(dsnName)
            If File.Exists(path) Then Return File.ReadAllText(path)
            Return ""
        End Function

        Private Function DsnPath(dsnName As String) As String
            Dim folder As String = Path.Combine(StandInDatabase.DataFolder, "odbc")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, dsnName & ".dsn")
        End Function
    End Module

End Namespace

Namespace Global.Ixtelix.Data.Info

    Public Enum DBAppType
        None = 0
        DB1 = 1
        SqlServer = 2
        Sqlany = 3
    End Enum

    ''' <summary>What the connection string tells of a database: its type, server, name and file.</summary>
    Public MustInherit Class DBInfoBase
        Private ReadOnly _helper As Ixtelix.Data.Core.DbConnectionStringHelper

        Protected Sub New(provider As Ixtelix.Data.Core.ProviderName, connectionString As String)
            Me.ProviderName = provider
            Me.ConnectionString = connectionString
            _helper = StandInDatabase.ResolveDsn(provider, connectionString)
        End Sub

        Public ReadOnly Property ProviderName As Ixtelix.Data.Core.ProviderName

        Public ReadOnly Property ConnectionString As String

        Public ReadOnly Property DBAppType As DBAppType
            Get
                If Not String.IsNullOrWhiteSpace(_helper.DatabaseFile) AndAlso
                   String.Equals(Path.GetExtension(_helper.DatabaseFile), ".db", StringComparison.OrdinalIgnoreCase) OrElse
                   _helper.Driver.IndexOf("Anywhere", StringComparison.OrdinalIgnoreCase) >= 0 Then
                    Return DBAppType.Sqlany
                ElseIf Not String.IsNullOrWhiteSpace(_helper.DatabaseFile) Then
                    Return DBAppType.DB1
                Else
                    Return DBAppType.SqlServer
                End If
            End Get
        End Property

        Public ReadOnly Property DBServerName As String
            Get
                Return _helper.Server
            End Get
        End Property

        Public ReadOnly Property DBName As String
            Get
                If String.IsNullOrWhiteSpace(_helper.Database) Then Return Path.GetFileNameWithoutExtension(_helper.DatabaseFile)
                Return _helper.Database
            End Get
        End Property

        Public ReadOnly Property DBFile As String
            Get
                Return _helper.DatabaseFile
            End Get
        End Property
    End Class

    ''' <summary>A database and its connection, opened on first use.</summary>
    Public Class DatabaseInfo
        Inherits DBInfoBase

        Private _connection As DbConnection

        Public Sub New(provider As Ixtelix.Data.Core.ProviderName, connectionString As String, openConnection As Boolean, keepConnection As Boolean)
            MyBase.New(provider, connectionString)
            If openConnection Then Connection.Open()
        End Sub

        Public ReadOnly Property Connection As DbConnection
            Get
                If _connection Is Nothing Then _connection = Ixtelix.Data.Core.CreateDbConnection(ProviderName, ConnectionString)
                Return _connection
            End Get
        End Property

        Public Sub CloseConnection()
            If _connection IsNot Nothing Then _connection.Close()
        End Sub
    End Class

    ''' <summary>The system information a database keeps: its server and the version stored per product.</summary>
    Public Class SysDBInfo
        Inherits DBInfoBase

        Public Sub New(provider As Ixtelix.Data.Core.ProviderName, connectionString As String)
            MyBase.New(provider, connectionString)
        End Sub

        Public ReadOnly Property DBAppName As String
            Get
                Return DBAppType.ToString()
            End Get
        End Property

        Public ReadOnly Property DBAppVersion As String
            Get
                Using conn As DbConnection = Ixtelix.Data.Core.CreateDbConnection(ProviderName, ConnectionString)
                    conn.Open()
                    Return conn.ServerVersion
                End Using
            End Get
        End Property

        ''' <summary>The version stored for the product, "0" when none is stored.</summary>
        Public Function GetDBVersion(product As String) As String
            Return StandInDatabase.Open(ProviderName, ConnectionString).GetVersion(product)
        End Function

        Public Sub SetDBVersion(product As String, version As String)
            StandInDatabase.Open(ProviderName, ConnectionString).SetVersion(product, version)
        End Sub
    End Class

    Public Module DatabaseInfoExtensions
        Public Function GetCommonAppDataPath() As String
            Dim res As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Ixtelix")
            Directory.CreateDirectory(res)
            Return res
        End Function
    End Module

End Namespace
