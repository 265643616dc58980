Imports System.Runtime.CompilerServices
Imports System.Text
Imports Entity.DBShema
Imports Ixtelix.Data.Info

Namespace SqlScriptGenerator

    ''' <summary>
    ''' The T-SQL of a table: create it, bring an existing one to a new definition (its rows kept),
    ''' renew its primary and unique keys, drop tables.
    ''' </summary>
    Public Module TableExtensions

        ''' <summary>
        ''' CREATE TABLE with every column; with keys, the primary and unique keys as constraints of
        ''' the statement. With ifNotExists the table is only created when it is missing.
        ''' </summary>
        <Extension>
        Public Function SqlCreateTable(table As Table, withKeys As Boolean, dbAppType As DBAppType, Optional ifNotExists As Boolean = False) As String
            Dim parts As New List(Of String)(table.Columns.Select(Function(c) ColumnDefinition(c, True)))
            If withKeys Then parts.AddRange(KeyDefinitions(table))
            Dim sb As New StringBuilder
            If ifNotExists Then sb.Append($"IF OBJECT_ID({Literal(Quote(table.Name))}, N'U') IS NULL" & vbCrLf)
            sb.Append($"CREATE TABLE {Quote(table.Name)} (" & vbCrLf)
            sb.Append(String.Join("," & vbCrLf, parts.Select(Function(p) "    " & p)) & vbCrLf)
            sb.Append(")")
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' ALTER TABLE statements that bring the old table to the new definition and keep its rows:
        ''' new columns are added, changed ones altered, removed ones dropped only with dropColumns.
        ''' "" when nothing changes.
        ''' </summary>
        <Extension>
        Public Function SqlUpdateTable(newTable As Table, oldTable As Table, withDefaults As Boolean, dropColumns As Boolean, dbInfo As DatabaseInfo, dbAppType As DBAppType) As String
            Dim tbl As String = Quote(newTable.Name)
            Dim dropDefaults As New List(Of String)
            Dim stmts As New List(Of String)
            Dim addDefaults As New List(Of String)
            For Each col As Column In newTable.Columns
                Dim old As Column = oldTable.GetColumn(col.Name)
                If old Is Nothing Then
                    stmts.Add($"ALTER TABLE {tbl} ADD {ColumnDefinition(col, withDefaults OrElse Not col.Nullable)}")
                    Continue For
                End If
                Dim typeChanged As Boolean = Not SameText(col.DataType, old.DataType)
                Dim defaultChanged As Boolean = withDefaults AndAlso Not String.Equals(If(col.DefaultValue, "").Trim(), If(old.DefaultValue, "").Trim())
                If typeChanged OrElse defaultChanged Then dropDefaults.Add(col.Name)
                If typeChanged OrElse col.Nullable <> old.Nullable Then
                    If Not col.Nullable AndAlso old.Nullable AndAlso Not String.IsNullOrWhiteSpace(col.DefaultValue) Then
                        stmts.Add($"UPDATE {tbl} SET {Quote(col.Name)} = {col.DefaultValue} WHERE {Quote(col.Name)} IS NULL")
                    End If
                    stmts.Add($"ALTER TABLE {tbl} ALTER COLUMN {Quote(col.Name)} {col.DataType} {If(col.Nullable, "NULL", "NOT NULL")}")
                End If
                If (typeChanged OrElse defaultChanged) AndAlso Not String.IsNullOrWhiteSpace(col.DefaultValue) Then
                    addDefaults.Add($"ALTER TABLE {tbl} ADD DEFAULT ({col.DefaultValue}) FOR {Quote(col.Name)}")
                End If
            Next
            If dropColumns Then
                For Each old As Column In oldTable.Columns.Where(Function(c) newTable.GetColumn(c.Name) Is Nothing)
                    dropDefaults.Add(old.Name)
                    stmts.Add($"ALTER TABLE {tbl} DROP COLUMN {Quote(old.Name)}")
                Next
            End If
            If stmts.Count = 0 AndAlso addDefaults.Count = 0 AndAlso dropDefaults.Count = 0 Then Return ""
            Dim sb As New StringBuilder
            If dropDefaults.Count > 0 Then
                Dim names As String = String.Join(", ", dropDefaults.Select(Function(n) Literal(n)))
                sb.Append(DropConstraintsSql(newTable.Name, $"sys.default_constraints d JOIN sys.columns c ON c.object_id = d.parent_object_id AND c.column_id = d.parent_column_id WHERE d.parent_object_id = OBJECT_ID({Literal(tbl)}) AND c.name IN ({names})", "d.name") & vbCrLf)
            End If
            For Each s As String In stmts.Concat(addDefaults)
                sb.Append(s & vbCrLf)
            Next
            Return sb.ToString().TrimEnd()
        End Function

        ''' <summary>
        ''' Drops the table's primary key and unique constraints, whatever the database calls them,
        ''' then adds the primary and unique keys of the definition.
        ''' </summary>
        <Extension>
        Public Function SqlUpdatePkAndUk(table As Table, dbInfo As DatabaseInfo, dbAppType As DBAppType) As String
            Dim sb As New StringBuilder
            sb.Append(DropConstraintsSql(table.Name, $"sys.key_constraints k WHERE k.parent_object_id = OBJECT_ID({Literal(Quote(table.Name))})", "k.name") & vbCrLf)
            For Each def As String In KeyDefinitions(table)
                sb.Append($"ALTER TABLE {Quote(table.Name)} ADD {def}" & vbCrLf)
            Next
            Return sb.ToString().TrimEnd()
        End Function

        ''' <summary>Drops each table that exists.</summary>
        <Extension>
        Public Function SqlDropTables(tables As IEnumerable(Of Table), dbAppType As DBAppType) As String
            Return String.Join(vbCrLf, tables.Select(Function(t) $"IF OBJECT_ID({Literal(Quote(t.Name))}, N'U') IS NOT NULL DROP TABLE {Quote(t.Name)}"))
        End Function

        Private Function ColumnDefinition(col As Column, withDefault As Boolean) As String
            Dim res As String = $"{Quote(col.Name)} {col.DataType}"
            If col.Identity Then res &= " IDENTITY(1,1)"
            res &= If(col.Nullable, " NULL", " NOT NULL")
            If withDefault AndAlso Not String.IsNullOrWhiteSpace(col.DefaultValue) Then res &= $" DEFAULT ({col.DefaultValue})"
            Return res
        End Function

        Private Function KeyDefinitions(table As Table) As IEnumerable(Of String)
            Dim res As New List(Of String)
            If table.PrimaryKey IsNot Nothing Then res.Add(KeyDefinition(table.PrimaryKey, "PRIMARY KEY"))
            res.AddRange(table.UniqueKeys.Select(Function(k) KeyDefinition(k, "UNIQUE")))
            Return res
        End Function

        Private Function KeyDefinition(key As Key, kind As String) As String
            Dim cols As String = String.Join(", ", key.Columns.Select(Function(c) Quote(c)))
            Return If(String.IsNullOrWhiteSpace(key.Name), "", $"CONSTRAINT {Quote(key.Name)} ") & $"{kind} ({cols})"
        End Function

        ''' <summary>
        ''' Drops, at run time, the constraints of the table that a query finds (dynamic SQL, since
        ''' their names are the database's).
        ''' </summary>
        Private Function DropConstraintsSql(tableName As String, fromWhere As String, nameColumn As String) As String
            Dim sb As New StringBuilder
            sb.Append("DECLARE @drop nvarchar(max) = N''" & vbCrLf)
            sb.Append($"SELECT @drop = @drop + {Literal($"ALTER TABLE {Quote(tableName)} DROP CONSTRAINT ")} + QUOTENAME({nameColumn}) + N';' FROM {fromWhere}" & vbCrLf)
            sb.Append("EXEC sp_executesql @drop")
            Return sb.ToString()
        End Function

        Friend Function Literal(text As String) As String
            Return "N'" & text.Replace("'", "''") & "'"
        End Function

        Friend Function SameText(a As String, b As String) As Boolean
            Return String.Equals(If(a, "").Replace(" ", ""), If(b, "").Replace(" ", ""), StringComparison.OrdinalIgnoreCase)
        End Function

    End Module

End Namespace
