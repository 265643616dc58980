Imports System.IO, System.Data.Common
Imports System.Text
Imports System.Data.Odbc
Imports Ixtelix.Data.Info
Imports Ixtelix.Data.Core

Friend Module AnywhereDBHelper
    Private Const tmpDriverName As String = "Adaptive Server Anywhere 9.0"
    Private Const dsnName As String = "EmptyAnyDB"
    Private tmpDBFilePath As String

    ''' <summary>
    ''' Manchmal stürzt der AnywhereServer beim Lesen der Datenbank ab, wenn
    ''' die Logdatei nicht vorhanden ist. Wird zwar versucht die Logdatei automatisch
    ''' zu erzeugen, was aber irgendwie nicht immer funktioniert
    ''' </summary>
    Friend Sub FixAnyLogfile(dbInfo As SysDBInfo)
        ' Only SQL Anywhere databases are handled. Nothing or any other database type returns
        ' without a change.
        If dbInfo Is Nothing OrElse dbInfo.DBAppType <> DBAppType.Sqlany Then Return

        If String.IsNullOrWhiteSpace(dbInfo.DBFile) OrElse Not File.Exists(dbInfo.DBFile) Then Return

        ' The expected log file has the database's base name with ".log" in the same folder, e.g.
        ' D:\data\main.db gives D:\data\main.log. If that log already exists there is nothing to
        ' repair.
        Dim logFilePath As String = Path.Combine(Path.GetDirectoryName(dbInfo.DBFile), Path.GetFileNameWithoutExtension(dbInfo.DBFile) & ".log")
        If File.Exists(logFilePath) Then Return

        Try
            ' The connection goes to the temporary empty database. The target file is named only
            ' inside the ALTER DATABASE statements.
            Using conn As DbConnection = ProviderName.ADO_ODBC.CreateDbConnection(GetAnyTempDBConnectionStr()),
                  cmd As DbCommand = ProviderName.ADO_ODBC.CreateDbCommand(conn)
                conn.Open()
                Dim sb As New StringBuilder()

                'Remove Logging
                sb.Append("ALTER DATABASE '")
                ' Backslashes and single quotes are doubled so the path survives as a string literal,
                ' e.g. C:\db\o'k.db becomes 'C:\\db\\o''k.db'.
                sb.AppendLine(dbInfo.DBFile.Replace("\", "\\").Replace("'", "''") & "'")
                sb.Append("MODIFY LOG OFF")

                cmd.CommandText = sb.ToString()
                cmd.ExecuteNonQuery()

                sb.Clear()
                sb.Append("ALTER DATABASE '")
                sb.AppendLine(dbInfo.DBFile.Replace("\", "\\").Replace("'", "''") & "'")
                ' Logging is switched off first and then turned on again under the bare file name,
                ' which matches the path checked above.
                sb.Append("MODIFY TRANSACTION LOG ON ")
                sb.Append("'" & Path.GetFileName(logFilePath).Replace("'", "''") & "'")
                cmd.CommandText = sb.ToString()
                cmd.ExecuteNonQuery()

                conn.Close()
            End Using
        Finally
            ' Cleanup runs after the Using block has closed the connection, also when it failed.
            ' The read-only flag is cleared so File.Delete does not fail on the copied file.
            OdbcDataSources.DeleteOdbcDsn(dsnName, tmpDriverName)
            If Not String.IsNullOrWhiteSpace(tmpDBFilePath) Then
                If File.Exists(tmpDBFilePath) Then
                    File.SetAttributes(tmpDBFilePath, FileAttributes.Normal)
                End If

                File.Delete(tmpDBFilePath)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This also sets tmpDBFilePath, which FixAnyLogfile later uses to delete the copy. An existing
    ''' copy is reused rather than rewritten.
    ''' </summary>
    Private Function GetAnyTempDBConnectionStr() As String
        'Damit wir den "DBA" User benutzen können, benötigen wir eine richtige Datenbank
        'also kopieren wir uns ein "leere" Datenbank an einen Speicherort
        tmpDBFilePath = Path.Combine(DatabaseInfoExtensions.GetCommonAppDataPath(), "Empty.db")

        If Not File.Exists(tmpDBFilePath) Then
            File.WriteAllBytes(tmpDBFilePath, My.Resources.EmptyDB)
        End If

        Return GetAnyDBConnectionStr(tmpDBFilePath)
    End Function

    Private Function GetAnyDBConnectionStr(dbFilePath As String) As String
        If Not OdbcDataSources.ExistOdbcDriver(tmpDriverName) Then
            Throw New InvalidOperationException($"Der Treiber ""{tmpDriverName}"" konnte nicht gefunden werden, oder wurde nicht installiert. ")
        End If

        Dim strAny As String
        Dim dbName As String = Path.GetFileNameWithoutExtension(dbFilePath)
        Dim dbUser As String = "DBA" ' trustedUser

        ' If the DSN cannot be created, the result is an empty connection string. A missing driver
        ' throws instead.
        If Not OdbcDataSources.CreateSqlAnywhereOdbcDsn(dsnName, tmpDriverName, "", dbName, dbFilePath, False, "Temporäre Verbindung zum editieren einer Anywhere Datenbank", True, True) Then
            strAny = ""
        Else
            Dim conStrB As New OdbcConnectionStringBuilder()
            conStrB("Dsn") = dsnName
            conStrB("uid") = dbUser
            conStrB("pwd") = "SQL"
            strAny = conStrB.ConnectionString
        End If

        Return strAny
    End Function

End Module
