Public Class CommandLineTests

    <Fact>
    Public Sub InvalidSwitchesAreListedWithTheirDisplayNamesAndEndWithMinusOne()
        Using run As New ProgramRun
            ' The file exists, so the only complaint expected about it is its extension.
            File.WriteAllText(Path.Combine(run.Folder, "x.txt"), "")
            Dim res = run.Start("x.txt", "/provider:foo", "/createtbl")

            ' -1 And &HFF is 255, the low byte of -1, because that is the exit code the process
            ' reports.
            Assert.Equal(-1 And &HFF, res.ExitCode)
            Assert.Contains("Ein oder mehrere Parameter sind ungültig:", res.Output)
            Assert.Contains("""x.txt"" hat eine falsche Dateiendung", res.Output)
            Assert.Contains("DB-Schema (<Path>): Es muss eine DB-Schema-Datei angegeben werden.", res.Output)
            Assert.Contains("/provider:<sql|odbc|oledb>: Der angegebene Provider ""foo"" ist ungültig.", res.Output)
            Assert.Contains("/script:<path>: Wenn /createtbl angegeben wird muss auch der Parameter /script:<path> angegeben werden.", res.Output)
        End Using
    End Sub

    <Fact>
    Public Sub OleDbProviderWithServerAndDatabaseMigratesAndStoresTheNewestVersion()
        Using run As New ProgramRun
            Dim res = run.Start("Shop.dbdf", "/provider:oledb", "/sqlsrv:srv2", "/db:kasse", "/uid:sa", "/pwd:pw1", "/silent", "/log:" & run.FilePath("mig.log"))

            Assert.Equal(0, res.ExitCode)
            Assert.Equal("Shop=2", File.ReadAllText(Path.Combine(run.DataFolder, "srv2", "kasse", "versions.txt")).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub ConnectionStringWithTrustedConnectionIsTakenAsConnectionString()
        Using run As New ProgramRun
            Dim res = run.Start("Shop.dbdf", "/provider:sql", "/conn:Data Source=srv;Initial Catalog=shop;Trusted_Connection=yes", "/silent", "/log:" & run.FilePath("mig.log"))

            Assert.Equal(0, res.ExitCode)
            ' The connection string names server srv and catalog shop, which is the folder
            ' StoredVersion reads.
            Assert.Equal("Shop=2", run.StoredVersion)
        End Using
    End Sub

End Class
