Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Text
Imports Entity.DBShema
Imports Ixtelix.Data.Core
Imports Ixtelix.Data.Info

Namespace SqlScriptGenerator

    ''' <summary>
    ''' Repairs the relation data: child rows whose foreign key finds no parent row lose the key
    ''' (nullable columns) or are deleted (not nullable columns).
    ''' </summary>
    Public Module DataRepairExtensions

        ''' <summary>
        ''' Writes the repair script for every relation of the schema file whose tables exist in the
        ''' version (0: the last version). With check statements, each repair is preceded by a query
        ''' that counts the rows it repairs.
        ''' </summary>
        Public Sub CreateRepairForeignKeyDataScript(dbdf As DBDefinitionFile, fileName As String, version As Integer, provider As ProviderName, connectionString As String, withCheckStatements As Boolean)
            Dim ver As DBVersion = If(version = 0, dbdf.LastVersionWithAllTables, dbdf.Versions.ItemByNumber(version)?.View)
            If ver Is Nothing Then Throw New ArgumentException($"Die Version {version} ist im Schemafile nicht enthalten.", NameOf(version))
            Dim connHelper As New DbConnectionStringHelper(provider) With {.ConnectionString = connectionString}
            Dim sb As New StringBuilder
            sb.AppendLine($"-- Reparatur der Relationen-Daten: {dbdf.Product}, Version {ver.Number}")
            sb.AppendLine($"-- Datenbank: {connHelper.Database}{connHelper.DatabaseFile} ({connHelper.Server})")
            For Each rel As Relation In dbdf.Relations
                Dim child As Table = ver.Tables.ItemByName(rel.ChildTable)
                If child Is Nothing OrElse ver.Tables.ItemByName(rel.ParentTable) Is Nothing Then Continue For
                Dim orphans As String = OrphanCondition(rel)
                sb.AppendLine()
                sb.AppendLine($"-- {rel.Name}: {rel.ChildTable}({String.Join(", ", rel.ChildColumns)}) -> {rel.ParentTable}({String.Join(", ", rel.ParentColumns)})")
                If withCheckStatements Then
                    sb.AppendLine($"SELECT COUNT(*) AS [{rel.Name}] FROM {Quote(rel.ChildTable)} c WHERE {orphans}")
                    sb.AppendLine("GO")
                End If
                If rel.ChildColumns.All(Function(c) If(child.GetColumn(c)?.Nullable, True)) Then
                    sb.AppendLine($"UPDATE c SET {String.Join(", ", rel.ChildColumns.Select(Function(col) $"c.{Quote(col)} = NULL"))} FROM {Quote(rel.ChildTable)} c WHERE {orphans}")
                Else
                    sb.AppendLine($"DELETE c FROM {Quote(rel.ChildTable)} c WHERE {orphans}")
                End If
                sb.AppendLine("GO")
            Next
            File.WriteAllText(fileName, sb.ToString(), Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' Writes the repair script for the last version and runs it on the database in one
        ''' transaction. On an error the transaction is rolled back and the error thrown on.
        ''' </summary>
        <Extension>
        Public Function RepairRelationData(dbdf As DBDefinitionFile, dbInfo As DatabaseInfo, scriptPath As String, provider As ProviderName, connectionString As String) As Boolean
            CreateRepairForeignKeyDataScript(dbdf, scriptPath, 0, provider, connectionString, False)
            Dim exec As New ExecuteSqlScript With {.ScriptFilePath = scriptPath, .DBInfo = dbInfo}
            If Not exec.BeginTransaction() Then Throw New InvalidOperationException(exec.ErrText)
            Try
                For Each cmd As String In exec.CommandStrings
                    exec.ExecuteCommand(cmd)
                Next
                exec.Commit()
            Catch ex As Exception
                exec.Rollback()
                Throw New InvalidOperationException($"Die Relationen-Daten konnten nicht repariert werden: {If(exec.ErrText = "", ex.Message, exec.ErrText)}", ex)
            End Try
            Return True
        End Function

        ''' <summary>Rows of the child table (alias c) that have a key and find no parent row.</summary>
        Private Function OrphanCondition(rel As Relation) As String
            Dim hasKey As String = String.Join(" AND ", rel.ChildColumns.Select(Function(col) $"c.{Quote(col)} IS NOT NULL"))
            Dim joins As String = String.Join(" AND ", rel.ChildColumns.Select(Function(col, i) $"p.{Quote(rel.ParentColumns(i))} = c.{Quote(col)}"))
            Return $"{hasKey} AND NOT EXISTS (SELECT 1 FROM {Quote(rel.ParentTable)} p WHERE {joins})"
        End Function

        Friend Function Quote(name As String) As String
            Return "[" & name.Replace("]", "]]") & "]"
        End Function

    End Module

End Namespace
