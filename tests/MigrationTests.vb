''' <summary>The migration workflow, run as the user runs the program.</summary>
Public Class MigrationTests


    <Fact>
    Public Sub MigrationTakesTheDatabaseFromVersionOneToTwo()
        Using run As New ProgramRun
            ' The database starts at version 1, so the run has to migrate it to 2.
            run.StoredVersion = "1"
            Dim res = run.StartWithConnection("/silent", "/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            Assert.Equal("Shop=2", run.StoredVersion)

            Dim batches As String = run.RecordedBatches()
            Dim dropRelation As Integer = batches.IndexOf("DROP CONSTRAINT [FK_Order_Customer]")
            Dim update As Integer = batches.IndexOf("ALTER TABLE [Customer] ALTER COLUMN [Name] nvarchar(200) NULL")
            Dim create As Integer = batches.IndexOf("CREATE TABLE [Order]")
            Dim relation As Integer = batches.IndexOf("ADD CONSTRAINT [FK_Order_Customer] FOREIGN KEY ([CustomerId]) REFERENCES [Customer] ([Id])")
            ' The relation is dropped first, Customer is altered, Order is created, and only then
            ' is the relation added again, because it refers to both tables; the recorded batches
            ' are the assertion's message so a failure shows the order.
            Assert.True(dropRelation >= 0 AndAlso dropRelation < update AndAlso update < create AndAlso create < relation, batches)

            Dim log As String = run.ReadLog("mig.log")
            Assert.Contains("Folgende Parameter-Einstellungen wurden verwendet:", log)
            ' Table names are padded to a fixed width in front of their status, which is
            ' "geändert" for a changed table and "fehlt" for a missing one.
            Assert.Contains("Customer                                 geändert", log)
            Assert.Contains("Order                                    fehlt", log)
            Assert.Contains("Script erfolgreich ausgeführt", log)
            Assert.Contains("Anzahl geänderte Tabellen: 1", log)
            Assert.Contains("Anzahl erstellte Tabellen: 1", log)
            Assert.Contains("Anzahl Tabellen ohne Änderung: 0", log)
            ' Only the duration's format is checked, because its numbers change from run to run.
            Assert.Matches("Dauer: \d+min \d+s \d+ms", log)
        End Using
    End Sub

    <Fact>
    Public Sub ScriptSwitchWritesTheScriptOnlyAndKeepsTheVersion()
        Using run As New ProgramRun
            run.StoredVersion = "1"
            ' /script writes the migration to a file instead of running it.
            Dim res = run.StartWithConnection("/silent", "/script:" & run.FilePath("mig.sql"), "/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            Assert.Contains("CREATE TABLE [Order]", File.ReadAllText(run.FilePath("mig.sql")))
            Assert.Equal("", run.RecordedBatches())
            Assert.Equal("Shop=1", run.StoredVersion)
        End Using
    End Sub

    <Fact>
    Public Sub CreateTablesWritesTheWholeNewestVersionWithOrWithoutRelations()
        Using run As New ProgramRun
            ' No version is stored beforehand; /createtbl writes every table of the newest version
            ' into the script.
            Dim res = run.StartWithConnection("/silent", "/createtbl", "/script:" & run.FilePath("create.sql"), "/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            Dim script As String = File.ReadAllText(run.FilePath("create.sql"))
            Assert.Contains("CREATE TABLE [Customer]", script)
            ' The Name column takes its version 2 type, nvarchar(200), not its version 1 type.
            Assert.Contains("[Name] nvarchar(200) NULL", script)
            Assert.Contains("CREATE TABLE [Order]", script)
            Assert.Contains("FOREIGN KEY ([CustomerId])", script)
            Assert.Equal("", run.RecordedBatches())

            ' This second run overwrites the same file, so the check after it sees only the /norel
            ' output, which has no relation.
            res = run.StartWithConnection("/silent", "/chkshema", "/createtbl", "/norel", "/script:" & run.FilePath("create.sql"), "/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            Assert.DoesNotContain("FK_Order_Customer", File.ReadAllText(run.FilePath("create.sql")))
        End Using
    End Sub

    <Fact>
    Public Sub CheckOnlyLogsEachTableAndTheDifferencesAndChangesNothing()
        Using run As New ProgramRun
            run.StoredVersion = "1"
            ' /chkshema with /chkonly compares and logs, but executes nothing and keeps version 1.
            Dim res = run.StartWithConnection("/silent", "/chkshema", "/chkonly", "/log:" & run.FilePath("check.log"))
            Assert.Equal(0, res.ExitCode)
            Dim log As String = run.ReadLog("check.log")
            Assert.Contains("Customer                                 geändert", log)
            Assert.Contains("Order                                    fehlt", log)
            ' Each difference is logged as its own line with the old and the new type.
            Assert.Contains("Spalte Name: Datentyp geändert von nvarchar(100) auf nvarchar(200).", log)
            Assert.Contains("Anzahl erstellte Tabellen: 1", log)
            Assert.Equal("", run.RecordedBatches())
            Assert.Equal("Shop=1", run.StoredVersion)
        End Using
    End Sub

    <Fact>
    Public Sub TestModeRollsBackAndKeepsTheVersion()
        Using run As New ProgramRun
            run.StoredVersion = "1"
            Dim res = run.StartWithConnection("/silent", "/test", "/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            Assert.Contains("Test erfolgreich!", run.ReadLog("mig.log"))
            Assert.Equal("", run.RecordedBatches())
            Assert.Equal("Shop=1", run.StoredVersion)
        End Using
    End Sub

    <Fact>
    Public Sub FixRelDataRepairsTheDataBeforeTheRelationIsCreated()
        Using run As New ProgramRun
            run.StoredVersion = "1"
            Dim res = run.StartWithConnection("/silent", "/fixRelData", "/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            ' The repair script lies beside the SQL script, in the program's default folder.
            Dim repairScript As String = File.ReadAllText(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Ixtelix", "Tools", "DBMigLogs", "DBRelationDataRepair.sql"))
            Assert.Contains("UPDATE c SET c.[CustomerId] = NULL FROM [Order] c", repairScript)
            Dim batches As String = run.RecordedBatches()
            ' repair > 0 means the repair is not the first batch, and it must come before the
            ' relation so that the constraint finds no orphaned keys.
            Dim repair As Integer = batches.IndexOf("UPDATE c SET c.[CustomerId] = NULL FROM [Order] c")
            Dim relation As Integer = batches.IndexOf("ADD CONSTRAINT [FK_Order_Customer]")
            Assert.True(repair > 0 AndAlso repair < relation, batches)
            Dim log As String = run.ReadLog("mig.log")
            Assert.Contains("Relationen-Daten werden repariert...", log)
            Assert.Contains("Relationen wurden erstellt.", log)
        End Using
    End Sub

End Class
