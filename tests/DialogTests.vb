Imports Ixtelix.Data.Core
Imports Microsoft.Data.ConnectionUI
Imports Entity.DBShema

''' <summary>The parameter dialog, through the code its buttons run.</summary>
Public Class DialogTests

    ''' <summary>Answers the connection dialog once it is open, as its user would.</summary>
    Private Shared Function AnswerConnectionDialog(answer As Action(Of DataConnectionDialog)) As Timer
        ' ShowDialog blocks the test, but the timer's Tick still runs inside the modal message
        ' loop, so every 50 ms the handler looks for the open dialog.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As DataConnectionDialog = Application.OpenForms.OfType(Of DataConnectionDialog)().FirstOrDefault()
                                   ' Ticks that come before the dialog is shown do nothing, and
                                   ' the next tick tries again.
                                   If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                   ' The timer stops before answering, so the answer runs only
                                   ' once even if the dialog stays open.
                                   timer.Stop()
                                   answer(dialog)
                               End Sub
        timer.Start()
        ' It is returned so that the caller's Using disposes it once the dialog has closed.
        Return timer
    End Function

    <Fact>
    Public Sub DialogShowsTheCommandLineOfEachEditAndStartOrCancelEndsIt()
        Dim params As New Parameters
        ' The same Parameters object goes through both buttons, and each pass opens a fresh
        ' dialog.
        For Each button As String In {"cmdStart", "cmdCancel"}
            Dim shownCommandLine As String = Nothing
            Using dialog As New ParameterDialog With {.Parameters = params}
                Dim timer As New Timer With {.Interval = 50}
                AddHandler timer.Tick, Sub()
                                           If Not dialog.Visible Then Return
                                           timer.Stop()
                                           ' The parameters change while the dialog is open, so
                                           ' the command line read next shows that the dialog
                                           ' follows edits made after it opened.
                                           params.SqlServer = "srv"
                                           params.Database = "shop"
                                           shownCommandLine = dialog.Controls.Find("txtCommandLine", True).Single().Text
                                           CType(dialog.Controls.Find(button, True).Single(), Button).PerformClick()
                                       End Sub
                timer.Start()
                ' The button click closes the dialog, and ShowDialog returns OK for cmdStart and
                ' Cancel for cmdCancel.
                Assert.Equal(If(button = "cmdStart", DialogResult.OK, DialogResult.Cancel), dialog.ShowDialog())
                timer.Dispose()
            End Using
            ' Only server and database were set, so no other switch is expected, and both values
            ' are quoted.
            Assert.Equal("/sqlsrv:""srv"" /db:""shop""", shownCommandLine)
        Next
    End Sub

    <Fact>
    Public Sub ConnectionDialogHandsBackTheChosenProviderAndConnectionString()
        Dim provider As ProviderName = ProviderName.ADO_ODBC
        Dim connStr As String = "Dsn=Alt"
        Dim shownProvider As DataProvider = Nothing
        Dim shownConnStr As String = Nothing
        ' The answer first records what the dialog opened with, then picks a SQL source through
        ' OLE DB with a new connection string and confirms.
        Using AnswerConnectionDialog(Sub(dialog)
                                         shownProvider = dialog.SelectedDataProvider
                                         shownConnStr = dialog.ConnectionString
                                         dialog.SelectedDataSource = DataSource.SqlDataSource
                                         dialog.SelectedDataProvider = DataProvider.OleDBDataProvider
                                         dialog.ConnectionString = "Server=srv;Database=shop"
                                         dialog.DialogResult = DialogResult.OK
                                     End Sub)
            Assert.True(ConnDlgHelper.TryGetDataConnectionStringFromUser(provider, connStr))
        End Using
        ' The dialog opened with the provider and connection string passed in: ADO_ODBC shows as
        ' the ODBC provider, and "Dsn=Alt" shows unchanged.
        Assert.Same(DataProvider.OdbcDataProvider, shownProvider)
        Assert.Equal("Dsn=Alt", shownConnStr)
        ' The OLE DB provider chosen in the dialog comes back as ADO_OLEDB through the ByRef
        ' argument.
        Assert.Equal(ProviderName.ADO_OLEDB, provider)
        Assert.Equal("Server=srv;Database=shop", connStr)

        Using AnswerConnectionDialog(Sub(dialog) dialog.DialogResult = DialogResult.Cancel)
            ' On Cancel the call returns False.
            Assert.False(ConnDlgHelper.TryGetDataConnectionStringFromUser(provider, connStr))
        End Using
        ' The provider keeps its last value, but the connection string is set to Nothing.
        Assert.Equal(ProviderName.ADO_OLEDB, provider)
        Assert.Null(connStr)
    End Sub

    <Fact>
    Public Sub BatchFileLineStartsTheProgramWithTheDialogsSwitches()
        Dim params As New Parameters With {.DBShemaFilePath = "Shop.dbdf", .Provider = "sql", .SqlServer = "srv", .Database = "shop", .UserName = "sa", .Password = "geheim", .LogFilePath = "C:\Logs", .CmdTimeout = 600, .Silent = True}
        ' The executable's path is found the same way ProgramRun.Start finds it.
        Dim exe As String = New Uri(GetType(Parameters).Assembly.CodeBase).LocalPath
        ' With True the line starts with the quoted program path, then the schema file and the
        ' switches in a fixed order; only values that are paths or names are quoted, while the
        ' provider, the timeout and /silent are not.
        Assert.Equal($"""{exe}"" ""Shop.dbdf"" /sqlsrv:""srv"" /db:""shop"" /uid:""sa"" /pwd:""geheim"" /provider:sql /log:""C:\Logs"" /timeout:600 /silent", params.CreateCommandLine(True))
        params.Trusted = True
        params.SqlScriptFilePath = "mig.sql"
        ' CommandLine has no program path, and Trusted replaces /uid and /pwd with /trust; the
        ' expected line has no /script although SqlScriptFilePath is set.
        Assert.Equal("""Shop.dbdf"" /sqlsrv:""srv"" /db:""shop"" /trust /provider:sql /log:""C:\Logs"" /timeout:600 /silent", params.CommandLine)
    End Sub

    <Fact>
    Public Sub RepairScriptSetsOrphanedKeysToNullOrDeletesTheRowsAndChecksFirstWhenAsked()
        Using run As New ProgramRun
            Dim nullable As String = run.FilePath("Shop.dbdf")
            ' CustomerId is nullable in the schema, so orphaned keys are set to NULL, and True
            ' adds a SELECT COUNT check named after the relation in front of each repair.
            CreateRepairScript(nullable, run.FilePath("rep1.sql"), True)
            Dim script As String = File.ReadAllText(run.FilePath("rep1.sql"))
            Assert.Contains("SELECT COUNT(*) AS [FK_Order_Customer] FROM [Order] c WHERE c.[CustomerId] IS NOT NULL AND NOT EXISTS (SELECT 1 FROM [Customer] p WHERE p.[Id] = c.[CustomerId])", script)
            Assert.Contains("UPDATE c SET c.[CustomerId] = NULL FROM [Order] c WHERE", script)

            Dim notNull As String = run.FilePath("NotNull.dbdf")
            ' Making CustomerId NOT NULL leaves no NULL to set, so the repair deletes the orphaned
            ' Order rows instead.
            File.WriteAllText(notNull, ProgramRun.Schema.Replace("<Column Name=""CustomerId"" Type=""int"" />", "<Column Name=""CustomerId"" Type=""int"" Nullable=""false"" />"))
            CreateRepairScript(notNull, run.FilePath("rep2.sql"), False)
            script = File.ReadAllText(run.FilePath("rep2.sql"))
            Assert.Contains("DELETE c FROM [Order] c WHERE", script)
            Assert.DoesNotContain("SELECT COUNT", script)
        End Using
    End Sub

    Private Shared Sub CreateRepairScript(schemaFile As String, scriptFile As String, withCheckStatements As Boolean)
        ' The same timeout, provider and connection string are used for every call, so only the
        ' schema file and the check flag differ between the two scripts.
        SqlScriptGenerator.DataRepairExtensions.CreateRepairForeignKeyDataScript(New DBDefinitionFile(schemaFile), scriptFile, 0, ProviderName.SqlClient, "Data Source=srv;Initial Catalog=shop;Integrated Security=true", withCheckStatements)
    End Sub

End Class
