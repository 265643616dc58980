Imports DBMigration.SqlScriptGenerator
Imports Entity.DBShema
Imports Ixtelix.Data.Core
Imports Ixtelix.Data.Info

Public Class SqlScriptGeneratorTests

    ''' <summary>
    ''' Version 2 widens Name and makes it NOT NULL with default '', drops Fax, adds a NOT NULL
    ''' Active column with default 1, moves the primary key to Id and Name under a new name, and
    ''' adds a unique key on Name.
    ''' </summary>
    Private Const Schema As String =
        "<DBDefinition Product='Shop'>
          <Version Number='1'><Table Name='Customer'>
            <Column Name='Id' Type='int' Nullable='false' Identity='true' />
            <Column Name='Name' Type='nvarchar(100)' />
            <Column Name='Fax' Type='nvarchar(20)' />
            <PrimaryKey Name='PK_Customer' Columns='Id' />
          </Table></Version>
          <Version Number='2'><Table Name='Customer'>
            <Column Name='Id' Type='int' Nullable='false' Identity='true' />
            <Column Name='Name' Type='nvarchar(200)' Nullable='false' Default=""''"" />
            <Column Name='Active' Type='bit' Nullable='false' Default='1' />
            <PrimaryKey Name='PK_Customer2' Columns='Id, Name' />
            <UniqueKey Name='UK_Customer_Name' Columns='Name' />
          </Table></Version>
        </DBDefinition>"

    ''' <summary>
    ''' DBDefinitionFile is built from a path, so the schema goes to a temporary file that Finally
    ''' deletes; the first table of version 2 and of version 1 are returned as the new and the old
    ''' table.
    ''' </summary>
    Private Shared Function Tables() As (NewTbl As Table, OldTbl As Table)
        Dim file As String = Path.GetTempFileName()
        Try
            IO.File.WriteAllText(file, Schema)
            Dim dbdf As New DBDefinitionFile(file)
            Return (dbdf.Versions.ItemByNumber(2).Tables(0), dbdf.Versions.ItemByNumber(1).Tables(0))
        Finally
            IO.File.Delete(file)
        End Try
    End Function

    <Fact>
    Public Sub UpdateTableAltersColumnsInPlaceAndDropsOnlyWhenAsked()
        Dim t = Tables()
        ' With the third argument False no column is dropped; the call at 421 passes True and then
        ' drops Fax.
        Dim sql As String = t.NewTbl.SqlUpdateTable(t.OldTbl, True, False, Nothing, DBAppType.SqlServer)

        Assert.Contains("ALTER TABLE [Customer] ALTER COLUMN [Name] nvarchar(200) NOT NULL", sql)
        Assert.Contains("UPDATE [Customer] SET [Name] = '' WHERE [Name] IS NULL", sql)
        ' Existing NULLs must be filled with the default before the column becomes NOT NULL,
        ' otherwise the ALTER fails on those rows.
        Assert.True(sql.IndexOf("UPDATE [Customer]") < sql.IndexOf("ALTER COLUMN [Name]"))
        Assert.Contains("ALTER TABLE [Customer] ADD [Active] bit NOT NULL DEFAULT (1)", sql)
        Assert.DoesNotContain("DROP TABLE", sql)
        Assert.DoesNotContain("CREATE TABLE", sql)
        Assert.DoesNotContain("DROP COLUMN", sql)

        Dim dropped As String = t.NewTbl.SqlUpdateTable(t.OldTbl, True, True, Nothing, DBAppType.SqlServer)
        Assert.Contains("ALTER TABLE [Customer] DROP COLUMN [Fax]", dropped)
        ' A table compared with itself gives an empty script.
        Assert.Equal("", t.NewTbl.SqlUpdateTable(t.NewTbl, True, True, Nothing, DBAppType.SqlServer))

        ' The key script looks the keys up in sys.key_constraints and runs sp_executesql before
        ' adding PK_Customer2, so the new primary key comes after that step.
        Dim keys As String = t.NewTbl.SqlUpdatePkAndUk(Nothing, DBAppType.SqlServer)
        Assert.Contains("sys.key_constraints", keys)
        Assert.True(keys.IndexOf("sp_executesql") < keys.IndexOf("ADD CONSTRAINT [PK_Customer2] PRIMARY KEY ([Id], [Name])"))
        Assert.Contains("ADD CONSTRAINT [UK_Customer_Name] UNIQUE ([Name])", keys)
    End Sub

    <Fact>
    Public Sub CheckTableReportsColumnAndKeyChangesAndGathersInfoText()
        Dim t = Tables()
        ' InfoText is shared and CheckTable appends to it, so it is cleared first to count only
        ' this test's lines.
        ShemaDiffList.InfoText = ""
        Dim diff As ShemaDiffList = CheckTable(t.NewTbl, t.OldTbl, Nothing, DBAppType.SqlServer)

        Assert.True(diff.HasDiff)
        Assert.True(diff.TableStructureChanged)
        Assert.Contains(diff, Function(d) d.Name = "Name" AndAlso d.Text.Contains("nvarchar(100)") AndAlso d.Text.Contains("nvarchar(200)"))
        Assert.Contains(diff, Function(d) d.Name = "Fax")
        Assert.NotNull(diff.PrimaryKeyStatus)
        Assert.Contains("PK_Customer2", diff.PrimaryKeyStatus.Text)
        Assert.Equal("UK_Customer_Name", diff.UniqueKeyStatus?.Name)

        ' Comparing a table with itself finds no difference and leaves both key statuses Nothing.
        Dim same As ShemaDiffList = CheckTable(t.OldTbl, t.OldTbl, Nothing, DBAppType.SqlServer)
        Assert.False(same.HasDiff)
        Assert.Null(same.PrimaryKeyStatus)
        Assert.Null(same.UniqueKeyStatus)

        ' The reverse comparison writes a second block for the same table into InfoText.
        CheckTable(t.OldTbl, t.NewTbl, Nothing, DBAppType.SqlServer)
        Dim lines As String() = ShemaDiffList.InfoText.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, lines.Count(Function(l) l = "Tabelle Customer:"))
        ' Each block is one "Tabelle Customer:" header plus one line per difference; with, for
        ' example, 4 differences, two blocks give 4 * 2 + 2 = 10 lines, so the unchanged
        ' comparison at 445 must have added none.
        Assert.Equal(diff.Count * 2 + 2, lines.Length)
    End Sub

    <Fact>
    Public Sub ScriptIsSplitAtGoLinesOfAnyCaseWithoutEmptyBatches()
        Dim file As String = Path.GetTempFileName()
        Try
            ' The file is written as UTF-8 with "ä" and a final GO, and it must come back as one
            ' batch with "ä" intact and no trailing empty batch.
            IO.File.WriteAllText(file, "SELECT 'ä'" & vbCrLf & "GO", Text.Encoding.UTF8)
            Dim exec As New ExecuteSqlScript With {.ScriptFilePath = file}
            Assert.Equal({"SELECT 'ä'"}, exec.CommandStrings)

            ' A leading "go" gives no empty batch, "  Go  " with spaces still splits, a GO line
            ' right after another separator adds nothing, and "-- GO" on a line with other text
            ' does not split.
            exec.SqlScriptText = "go" & vbCrLf & "CREATE TABLE a (x int)" & vbLf & "SELECT 1" & vbCrLf & "  Go  " & vbCrLf & vbCrLf & "GO" & vbCrLf & "SELECT 'GOOD' -- GO" & vbCrLf & "gO"
            ' The LF-only line break comes back as CRLF, so lines inside a batch are joined again
            ' with vbCrLf.
            Assert.Equal({"CREATE TABLE a (x int)" & vbCrLf & "SELECT 1", "SELECT 'GOOD' -- GO"}, exec.CommandStrings)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub ExecuteSqlScriptRecordsOnlyCommittedCommandsInOrder()
        Dim saved As String = Environment.GetEnvironmentVariable(Ixtelix.Data.StandInDatabase.DataFolderSetting)
        Dim folder As String = Path.Combine(Path.GetTempPath(), "DBMigSql-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable(Ixtelix.Data.StandInDatabase.DataFolderSetting, folder)
        Try
            Dim batches As String = Path.Combine(folder, "srv", "shop", "batches.sql")
            Dim info As New DatabaseInfo(ProviderName.SqlClient, "Data Source=srv;Initial Catalog=shop", False, False)
            Dim exec As New ExecuteSqlScript With {.SqlScriptText = "CREATE TABLE a (x int)" & vbCrLf & "GO" & vbCrLf & "INSERT a VALUES (1)", .DBInfo = info}

            Assert.True(exec.BeginTransaction())
            exec.CommandStrings.ToList().ForEach(Sub(c) exec.ExecuteCommand(c))
            exec.Rollback()
            ' After Rollback, batches.sql is either missing or empty.
            Assert.False(IO.File.Exists(batches) AndAlso IO.File.ReadAllText(batches) <> "")

            Assert.True(exec.BeginTransaction())
            exec.CommandStrings.ToList().ForEach(Sub(c) exec.ExecuteCommand(c))
            exec.Commit()
            ' Each committed batch is recorded in order, with a GO line after each one.
            Assert.Equal({"CREATE TABLE a (x int)", "GO", "INSERT a VALUES (1)", "GO"}, IO.File.ReadAllLines(batches))
            ' The connection is closed before Finally deletes the folder.
            info.CloseConnection()
        Finally
            Environment.SetEnvironmentVariable(Ixtelix.Data.StandInDatabase.DataFolderSetting, saved)
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        End Try
    End Sub

End Class
