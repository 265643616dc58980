Imports System.Collections.ObjectModel
Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Ixtelix.Data.Info

Namespace SqlScriptGenerator

    ''' <summary>
    ''' Runs a script on a database: splits it at its GO lines into commands and executes them,
    ''' one by one, in one transaction.
    ''' </summary>
    Public Class ExecuteSqlScript
        Private _scriptFilePath As String
        Private _sqlScriptText As String
        Private _commandStrings As ReadOnlyCollection(Of String)
        Private _transaction As DbTransaction

        ''' <summary>The script file, read as UTF-8 when no script text is set.</summary>
        Public Property ScriptFilePath As String
            Get
                Return _scriptFilePath
            End Get
            Set(value As String)
                _scriptFilePath = value
                _commandStrings = Nothing
            End Set
        End Property

        ''' <summary>The script text; a set text wins over the file.</summary>
        Public Property SqlScriptText As String
            Get
                Return _sqlScriptText
            End Get
            Set(value As String)
                _sqlScriptText = value
                _commandStrings = Nothing
            End Set
        End Property

        Public Property DBInfo As DatabaseInfo

        Public Property CmdTimeout As Integer = 300

        Public ReadOnly Property ErrText As String = ""

        ''' <summary>The commands of the script: its parts between the GO lines, empty ones left out.</summary>
        Public ReadOnly Property CommandStrings As ReadOnlyCollection(Of String)
            Get
                If _commandStrings Is Nothing Then _commandStrings = SplitScript(ReadScript()).AsReadOnly()
                Return _commandStrings
            End Get
        End Property

        Private Function ReadScript() As String
            If Not String.IsNullOrEmpty(_sqlScriptText) Then Return _sqlScriptText
            If String.IsNullOrEmpty(_scriptFilePath) Then Return ""
            Return File.ReadAllText(_scriptFilePath, Encoding.UTF8)
        End Function

        Private Shared Function SplitScript(script As String) As List(Of String)
            Dim res As New List(Of String)
            Dim batch As New StringBuilder
            For Each line As String In Regex.Split(script, "\r\n|\r|\n").Concat({"GO"})
                If String.Equals(line.Trim(), "GO", StringComparison.OrdinalIgnoreCase) Then
                    If Not String.IsNullOrWhiteSpace(batch.ToString()) Then res.Add(batch.ToString().Trim())
                    batch.Clear()
                Else
                    batch.Append(line & vbCrLf)
                End If
            Next
            Return res
        End Function

        ''' <summary>Opens the connection when it is closed and begins the transaction.</summary>
        Public Function BeginTransaction() As Boolean
            Try
                If DBInfo.Connection.State <> ConnectionState.Open Then DBInfo.Connection.Open()
                _transaction = DBInfo.Connection.BeginTransaction()
                Return True
            Catch ex As Exception
                _ErrText = $"Die Transaktion konnte nicht gestartet werden: {ex.Message}"
                Return False
            End Try
        End Function

        ''' <summary>Executes one command in the transaction; returns the number of records affected.</summary>
        Public Function ExecuteCommand(commandText As String) As Integer
            Try
                Using cmd As DbCommand = DBInfo.Connection.CreateCommand()
                    cmd.Transaction = _transaction
                    cmd.CommandText = commandText
                    cmd.CommandTimeout = CmdTimeout
                    Return cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                _ErrText = $"Fehler beim Ausführen des Befehls:{vbCrLf}{commandText}{vbCrLf}{vbCrLf}{ex.Message}"
                Throw
            End Try
        End Function

        Public Sub Commit()
            If _transaction Is Nothing Then Throw New InvalidOperationException("Es ist keine Transaktion offen.")
            Try
                _transaction.Commit()
            Catch ex As Exception
                _ErrText = $"Die Änderungen konnten nicht übernommen werden: {ex.Message}"
                Throw
            End Try
            _transaction = Nothing
        End Sub

        Public Sub Rollback()
            _transaction?.Rollback()
            _transaction = Nothing
        End Sub
    End Class

End Namespace
