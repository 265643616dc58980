' Stand-in for the database servers the program talks to (SQL Server, SQL Anywhere), which can't
' run here. Each database, named by the server and database (or database file) of the connection
' string, is a folder under the data folder that the setting DBMIG_STANDIN_DATA (an environment
' variable) points at. Executed batches are recorded in order in batches.sql, each followed by a
' GO line; a transaction records on Commit and discards on Rollback. versions.txt keeps the
' version SysDBInfo stores per product. Nothing is answered that was not given to it: a query
' returns no rows.
Imports System.Data.Common
Imports System.IO
Imports System.Text

Namespace Global.Ixtelix.Data

    Public NotInheritable Class StandInDatabase
        Public Const DataFolderSetting As String = "DBMIG_STANDIN_DATA"

        Private ReadOnly _folder As String

        Private Sub New(folder As String)
            _folder = folder
            Directory.CreateDirectory(folder)
        End Sub

        Public Shared ReadOnly Property DataFolder As String
            Get
                Dim folder As String = Environment.GetEnvironmentVariable(DataFolderSetting)
                If String.IsNullOrWhiteSpace(folder) Then folder = Path.Combine(Info.DatabaseInfoExtensions.GetCommonAppDataPath(), "StandInDB")
                Return folder
            End Get
        End Property

        ''' <summary>The parts of the connection string, with those of the ODBC data source it names.</summary>
        Public Shared Function ResolveDsn(provider As Core.ProviderName, connectionString As String) As Core.DbConnectionStringHelper
            Dim helper As New Core.DbConnectionStringHelper(provider) With {.ConnectionString = connectionString}
            If Not String.IsNullOrWhiteSpace(helper.DSN) Then
                Dim dsnText As String = Core.OdbcDataSources.GetDsnConnectionString(helper.DSN)
                If dsnText <> "" Then helper.ConnectionString = dsnText & ";" & connectionString
            End If
            Return helper
        End Function

        Public Shared Function Open(provider As Core.ProviderName, connectionString As String) As StandInDatabase
            Dim helper As Core.DbConnectionStringHelper = ResolveDsn(provider, connectionString)
            Dim name As String = helper.Database
            If String.IsNullOrWhiteSpace(name) Then name = helper.DatabaseFile
            If String.IsNullOrWhiteSpace(name) Then
                Throw New InvalidOperationException($"Die Verbindungszeichenfolge ""{connectionString}"" nennt keine Datenbank.")
            End If
            Dim server As String = helper.Server
            If String.IsNullOrWhiteSpace(server) Then server = "(local)"
            Return New StandInDatabase(Path.Combine(DataFolder, Sanitize(server), Sanitize(name)))
        End Function

        Private Shared Function Sanitize(name As String) As String
            Dim sb As New StringBuilder
            For Each c As Char In name.Trim()
                sb.Append(If(Path.GetInvalidFileNameChars().Contains(c) OrElse c = ":"c OrElse c = "\"c, "_"c, c))
            Next
            Return sb.ToString()
        End Function

        Public ReadOnly Property BatchesFile As String
            Get
                Return Path.Combine(_folder, "batches.sql")
            End Get
        End Property

        Public Sub Record(batches As IEnumerable(Of String))
            Using sw As New StreamWriter(BatchesFile, True, New UTF8Encoding(False))
                For Each batch As String In batches
                    sw.WriteLine(batch)
                    sw.WriteLine("GO")
                Next
            End Using
        End Sub

        Public Function GetVersion(product As String) As String
            Dim value As String = Nothing
            If ReadVersions().TryGetValue(product, value) Then Return value
            Return "0"
        End Function

        Public Sub SetVersion(product As String, version As String)
            Dim versions As Dictionary(Of String, String) = ReadVersions()
            versions(product) = version
            File.WriteAllLines(VersionsFile, versions.Select(Function(kv) kv.Key & "=" & kv.Value))
        End Sub

        Private ReadOnly Property VersionsFile As String
            Get
                Return Path.Combine(_folder, "versions.txt")
            End Get
        End Property

        Private Function ReadVersions() As Dictionary(Of String, String)
            Dim res As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If File.Exists(VersionsFile) Then
                For Each line As String In File.ReadAllLines(VersionsFile)
                    Dim i As Integer = line.IndexOf("="c)
                    If i > 0 Then res(line.Substring(0, i)) = line.Substring(i + 1)
                Next
            End If
            Return res
        End Function
    End Class

    Public Class StandInDbConnection
        Inherits DbConnection

        Private _state As ConnectionState = ConnectionState.Closed
        Private _database As StandInDatabase

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String

        Public Overrides ReadOnly Property Database As String
            Get
                Return StandInDatabase.ResolveDsn(Core.ProviderName.None, ConnectionString).Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return StandInDatabase.ResolveDsn(Core.ProviderName.None, ConnectionString).Server
            End Get
        End Property

        ''' <summary>
        ''' Reports the version of the assembly holding this class and answers while closed, whereas
        ''' SqlConnection reports the server's version and throws when the connection is closed.
        ''' </summary>
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return GetType(StandInDbConnection).Assembly.GetName().Version.ToString()
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return _state
            End Get
        End Property

        Friend ReadOnly Property Store As StandInDatabase
            Get
                If _state <> ConnectionState.Open Then Throw New InvalidOperationException("Die Verbindung ist nicht geöffnet.")
                Return _database
            End Get
        End Property

        Friend Property ActiveTransaction As StandInDbTransaction

        ''' <summary>
        ''' Opening a connection that is already open just resolves the folder again here, whereas
        ''' SqlConnection throws InvalidOperationException.
        ''' </summary>
        Public Overrides Sub Open()
            _database = StandInDatabase.Open(Core.ProviderName.None, ConnectionString)
            _state = ConnectionState.Open
        End Sub

        Public Overrides Sub Close()
            ActiveTransaction?.Rollback()
            _state = ConnectionState.Closed
        End Sub

        ''' <summary>
        ''' Always throws, whereas SqlConnection switches to the named database.
        ''' </summary>
        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If ActiveTransaction IsNot Nothing Then Throw New InvalidOperationException("Es ist bereits eine Transaktion offen.")
            ActiveTransaction = New StandInDbTransaction(Me, isolationLevel)
            Return ActiveTransaction
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New StandInDbCommand() With {.Connection = Me}
        End Function
    End Class

    Public Class StandInDbTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As StandInDbConnection
        Private ReadOnly _isolationLevel As IsolationLevel
        Friend ReadOnly Batches As New List(Of String)

        Friend Sub New(connection As StandInDbConnection, isolationLevel As IsolationLevel)
            _connection = connection
            _isolationLevel = isolationLevel
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return _isolationLevel
            End Get
        End Property

        ''' <summary>
        ''' Committing or rolling back a transaction that has already finished does not throw here,
        ''' unlike SqlTransaction.
        ''' </summary>
        Public Overrides Sub Commit()
            _connection.Store.Record(Batches)
            Finish()
        End Sub

        Public Overrides Sub Rollback()
            Finish()
        End Sub

        Private Sub Finish()
            Batches.Clear()
            If _connection.ActiveTransaction Is Me Then _connection.ActiveTransaction = Nothing
        End Sub
    End Class

    Public Class StandInDbCommand
        Inherits DbCommand

        Private ReadOnly _parameters As DbParameterCollection = New Odbc.OdbcCommand().Parameters

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbConnection As DbConnection
        Protected Overrides Property DbTransaction As DbTransaction

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New Odbc.OdbcParameter()
        End Function

        ''' <summary>Records the batch, in the open transaction when there is one.</summary>
        Public Overrides Function ExecuteNonQuery() As Integer
            ' The batch joins the connection's open transaction even when the command's
            ' Transaction was not set, whereas SqlCommand throws in that case.
            Dim conn As StandInDbConnection = CType(DbConnection, StandInDbConnection)
            Dim batch As String = CommandText
            For Each p As DbParameter In _parameters
                batch &= vbCrLf & $"-- {p.ParameterName} = {p.Value}"
            Next
            If conn.ActiveTransaction IsNot Nothing Then
                conn.ActiveTransaction.Batches.Add(batch)
            Else
                conn.Store.Record({batch})
            End If
            ' Returns -1 for every batch, whereas SqlCommand returns the number of rows affected
            ' by INSERT, UPDATE and DELETE.
            Return -1
        End Function

        Public Overrides Function ExecuteScalar() As Object
            ExecuteNonQuery()
            Return Nothing
        End Function

        ''' <summary>
        ''' The reader has no columns and no rows, whatever the batch would select on a real server.
        ''' </summary>
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            ExecuteNonQuery()
            Return New DataTable().CreateDataReader()
        End Function
    End Class

End Namespace
