''' <summary>The version check of Main, run as the user runs the program.</summary>
Public Class VersionCheckTests

    ''' <summary>
    ''' Both runs share one ProgramRun: stored version 2 counts as current and exits with 1, stored
    ''' version 5 counts as newer and exits with 3.
    ''' </summary>
    <Fact>
    Public Sub CurrentDatabaseEndsWithOneAndRemovesItsLogNewerDatabaseWithThree()
        Using run As New ProgramRun
            run.StoredVersion = "2"
            Dim current = run.StartWithConnection("/silent", "/log:" & run.FilePath("mig.log"))
            Assert.Equal(1, current.ExitCode)
            Assert.Contains("Die Datenbank ist breits auf dem neusten Stand. DB-Migration wird beendet.", current.Output)
            ' Stopping on a current database must not leave the log file behind.
            Assert.False(File.Exists(run.FilePath("mig.log")))

            run.StoredVersion = "5"
            Dim newer = run.StartWithConnection("/silent", "/log:" & run.FilePath("mig.log"))
            Assert.Equal(3, newer.ExitCode)
            ' The version reads back as Shop=5, so the newer database is left at 5.
            Assert.Equal("Shop=5", run.StoredVersion)
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseWithoutVersionIsInstalledWithoutAskingAndGetsTheNewestVersion()
        Using run As New ProgramRun
            ' Not silent: a question would need a display and an answer.
            Dim res = run.StartWithConnection("/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            Assert.Contains("Workflow wird ausgeführt...", res.Output)
            Assert.Equal("Shop=2", run.StoredVersion)
        End Using
    End Sub

    <Fact>
    Public Sub ChkShemaSkipsTheComparisonOfACurrentDatabase()
        Using run As New ProgramRun
            run.StoredVersion = "2"
            ' With /chkshema a current database exits with 0 instead of 1, and the skipped check
            ' is written to the log file, not the output.
            Dim res = run.StartWithConnection("/silent", "/chkshema", "/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            Assert.Contains("ACHTUNG! Schema-Versionsprüfung wurde ignoriert!", run.ReadLog("mig.log"))
        End Using
    End Sub

    <Fact>
    Public Sub SqlAnywhereDatabaseWithoutLogFileGetsItsLoggingSwitchedOnAgain()
        Using run As New ProgramRun
            File.WriteAllText(run.FilePath("main.db"), "")
            ' The connection is given by hand: the odbc provider and a SQL Anywhere string whose
            ' DBF file main.db matches the expected main.log.
            Dim res = run.Start("Shop.dbdf", "/provider:odbc", "/conn:DBN=main;DBF=" & run.FilePath("main.db") & ";ENG=any", "/silent", "/log:" & run.FilePath("mig.log"))
            Assert.Equal(0, res.ExitCode)
            ' The fix statements are read from batches.sql under (local)\Empty in the data folder.
            Dim fixes As String = File.ReadAllText(Path.Combine(run.DataFolder, "(local)", "Empty", "batches.sql"))
            Assert.Contains("MODIFY LOG OFF", fixes)
            Assert.Contains("MODIFY TRANSACTION LOG ON 'main.log'", fixes)
        End Using
    End Sub

End Class
