' Runs a database schema migration described by a schema definition file and returns a result code
' as the process exit code. Command-line arguments, or a parameter dialog when there are none,
' fill a shared Parameters object, and Main then gives the log and script paths their defaults.
' CheckAndMigrateDB compares the version stored in the database with the schema file's last
' version and returns a code that decides whether Workflow1 runs. CheckAndMigrateDB also sets
' sysDBInfo, appId and newShemaVersion, so it must run before Main writes the new version back
' after the workflow. Unless silent, the console then waits for keys that open the log or script
' file.
Imports Ixtelix.Core
Imports Ixtelix.Data.Core
Imports DBMigration.SqlScriptGenerator
Imports Ixtelix.Data.Info
Imports Entity.DBShema
Imports System.Activities

Module Main
    ''' <summary>
    ''' Shared by every method here and dereferenced without checks, so it must be created by
    ''' ReadArguments or before the dialog opens, before any helper runs.
    ''' </summary>
    Private _Parameters As Parameters
    ''' <summary>
    ''' Set by ReadArguments for a positional argument that is not a usable file, and each such
    ''' argument overwrites the previous text. Setting it does not affect the return value of
    ''' ReadArguments, which depends only on HasErrors.
    ''' </summary>
    Private _ParameterErrorMsg As String
    ''' <summary>
    ''' Default caption, replaced in CheckAndMigrateDB by a resource-formatted title once the
    ''' database description is known; errors raised before that point use this default.
    ''' </summary>
    Private msgTitle As String = "DB-Migration"
    ''' <summary>
    ''' sysDBInfo, appId and newShemaVersion are assigned in CheckAndMigrateDB and read again in
    ''' Main only after the workflow succeeds.
    ''' </summary>
    Private sysDBInfo As SysDBInfo
    Private appId As String
    Private newShemaVersion As Integer
    ''' <summary>
    ''' Set only when there are no arguments, so a successful workflow keeps the console open for
    ''' the key prompt instead of returning at once.
    ''' </summary>
    Private isManualStart As Boolean = False

    ''' <summary>
    ''' Windows Forms dialogs and message boxes are shown from this thread, and they expect a
    ''' single-threaded apartment.
    ''' </summary>
    <STAThread>
    Public Function Main(args() As String) As Integer
        ' Result codes: -1 error or cancelled input, 0 migration runs, 1 already current, 2
        ' declined by the user, 3 database newer than the schema.
        Dim resCode As Integer = -1

        Try
            Win32.ConsoleTitle = "DB-Migration Tool"

            If args.Length > 0 Then
                If Not ReadArguments(args) Then
                    Win32.ShowConsole()

                    Console.WriteLine("Ein oder mehrere Parameter sind ungültig:")
                    If Not String.IsNullOrWhiteSpace(_ParameterErrorMsg) Then
                        Console.WriteLine(_ParameterErrorMsg)
                    End If
                    ' Per-parameter errors come from the Parameters object itself; the loose
                    ' message above is printed first when present.
                    For Each item As KeyValuePair(Of String, ErrorMsg) In _Parameters.ErrorMsgs
                        Console.WriteLine($"{item.Value.GetDisplayName}: {item.Value.ErrorMsg}")
                    Next
                    Console.WriteLine("Drücke eine belibige Taste zum Beenden")
                    Console.ReadKey()
                    Return -1
                End If
            Else
                'Bei manuellem Start der Anwendung --> nachfrage ob die MigrationsDB erstellt werden soll.
                If _Parameters Is Nothing Then _Parameters = New Parameters
                Using dialog As New ParameterDialog
                    dialog.Parameters = _Parameters
                    ' Cancelling the dialog returns before any log file is created or deleted.
                    If dialog.ShowDialog = DialogResult.Cancel Then Return -1
                End Using
                isManualStart = True
            End If

            ' An empty log path goes to the shared data folder with a dated name. A path not
            ' ending in ".log" or ".txt" (case-sensitive) is treated as a folder: "/log:C:\Logs"
            ' is created if missing and becomes C:\Logs\<schema name>-Mig-<yyyy-MM-dd>.log.
            If String.IsNullOrWhiteSpace(_Parameters.LogFilePath) Then
                _Parameters.LogFilePath = IO.Path.Combine(GetMigAppDataPath(), GetLogfileName())
            ElseIf Not _Parameters.LogFilePath.EndsWith(".log") AndAlso Not _Parameters.LogFilePath.EndsWith(".txt") Then
                If Not IO.Directory.Exists(_Parameters.LogFilePath) Then
                    IO.Directory.CreateDirectory(_Parameters.LogFilePath)
                End If
                _Parameters.LogFilePath = IO.Path.Combine(_Parameters.LogFilePath, GetLogfileName())
            End If

            If String.IsNullOrWhiteSpace(_Parameters.SqlScriptFilePath) Then
                _Parameters.SqlScriptFilePath = IO.Path.Combine(GetMigAppDataPath(), "DBMigration.sql")
            End If

            ' The log name repeats within a day, so a run on the same day starts a fresh file
            ' rather than appending to the earlier one.
            DeleteLogFile()

            LogFileWriter.Instance.Write(_Parameters.LogFilePath, GetAppInfo)

            resCode = CheckAndMigrateDB()

            ' Nothing to migrate, so the fresh log is removed and the key prompt is skipped.
            If resCode = 1 Then
                DeleteLogFile()
                Return resCode
            ElseIf resCode = 0 Then

                Win32.ShowConsole()

                Console.WriteLine("Workflow wird ausgeführt...")
                Try
                    Dim dict As New Dictionary(Of String, Object) From {
                        {"Params", _Parameters}
                    }
                    ' WorkflowInvoker.Invoke runs the workflow synchronously and binds dictionary
                    ' keys to workflow arguments by name, so "Params" must match an input argument
                    ' of Workflow1.
                    WorkflowInvoker.Invoke(New Workflow1, dict)

                    ' The new version is stored only after the workflow returns without an
                    ' exception, and never in test, script or check-only mode. In those modes the
                    ' database keeps its old number.
                    If Not _Parameters.IsTest AndAlso Not _Parameters.CreateScript AndAlso Not _Parameters.CheckOnly Then
                        'Update Version-Info in DB1
                        sysDBInfo.SetDBVersion(appId, newShemaVersion.ToString)
                    End If

                    resCode = 0
                    ' Automated runs return 0 here; a manual start falls through to the key prompt
                    ' with resCode still 0.
                    If Not isManualStart Then
                        'Wenn manuell gestartet --> Nicht automatisch beenden.
                        Return resCode
                    End If
                Catch ex As Exception
                    resCode = -1
                    Dim errMsg As String = $"Error: {ex.Message}{vbCrLf}StackTrace:{vbCrLf}{ex.StackTrace}"

                    Console.WriteLine(errMsg)
                    LogFileWriter.Instance.Write(_Parameters.LogFilePath, errMsg)
                Finally
                    ' The null-conditional chain yields Nothing when DBInfo or its connection is
                    ' missing, and If treats that as False, so closing is skipped.
                    If _Parameters.DBInfo?.Connection?.State.HasFlag(ConnectionState.Open) Then _Parameters.DBInfo?.CloseConnection()
                End Try

                Console.WriteLine()
                Console.WriteLine("Workflow beendet.")
            End If

            ' Codes 2 and 3 also reach this prompt; only -1 adds the error box that points to the
            ' log path.
            If Not _Parameters.Silent Then
                Win32.ShowConsole()
                If resCode = -1 Then
                    MessageBox.Show(String.Format(My.Resources.MsgDBMigError, _Parameters.LogFilePath), $"{msgTitle} - Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Console.WriteLine()
                Console.WriteLine("Drücke die Taste L zum öffnen des Log-Files")
                ' The script option is offered for -1 and 0 but not in check-only mode; the loop
                ' below uses the same condition, so M is honoured only when it was shown.
                If resCode <= 0 AndAlso Not _Parameters.CheckOnly Then
                    Console.WriteLine("Drücke die Taste M zum öffnen des DBMigration-Files")
                End If
                Console.WriteLine("Drücke eine belibige Taste zum Beenden")
                Dim done As Boolean = False
                ' L or M opens a file and keeps waiting for another key; any other key ends the
                ' loop.
                While Not done
                    Dim k As ConsoleKeyInfo = Console.ReadKey()
                    done = True

                    If k.KeyChar = "L"c OrElse k.KeyChar = "l"c Then
                        If IO.File.Exists(_Parameters.LogFilePath) Then
                            OpenWithDefaultProgram(_Parameters.LogFilePath)
                        Else
                            Console.WriteLine("Log-File nicht gefunden")
                        End If
                        done = False
                    End If

                    If resCode <= 0 AndAlso Not _Parameters.CheckOnly Then
                        If k.KeyChar = "M"c OrElse k.KeyChar = "m"c Then
                            If IO.File.Exists(_Parameters.SqlScriptFilePath) Then
                                OpenWithDefaultProgram(_Parameters.SqlScriptFilePath)
                            Else
                                Console.WriteLine("DBMigration-File nicht gefunden")
                            End If
                            done = False
                        End If
                    End If
                End While
            End If

        Catch ex As Exception
            ' Catches failures from argument parsing as well, including a non-numeric timeout
            ' value.
            resCode = -1
            Dim errMsg As String = $"Error: {ex.Message}{vbCrLf}StackTrace:{vbCrLf}{ex.StackTrace}"

            MessageBox.Show(errMsg, "Error - Main", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Console.WriteLine(errMsg)
            LogFileWriter.Instance.Write(_Parameters.LogFilePath, errMsg)
        End Try

        Return resCode
    End Function

    ''' <summary>
    ''' Every exception is caught here, logged, shown unless silent, and turned into -1, so Main
    ''' never sees it as a crash.
    ''' </summary>
    Private Function CheckAndMigrateDB() As Integer

        Try

            If Not IO.File.Exists(_Parameters.DBShemaFilePath) Then
                Throw New IO.FileNotFoundException("Schemafile konnte nicht gefunden werden.", _Parameters.DBShemaFilePath)
            End If
            If String.IsNullOrWhiteSpace(_Parameters.GetConnectionString()) Then
                Throw New ArgumentException("Es muss eine Verbindung zu einer Datenbank angegeben werden!")
            End If

            ' sysDBInfo is opened with the provider and connection string from the parameters, and
            ' appId is the schema file's product, which keys the stored version.
            Dim dbdf As New DBDefinitionFile(_Parameters.DBShemaFilePath)
            sysDBInfo = New SysDBInfo(_Parameters.ProviderName, _Parameters.GetConnectionString())

            appId = dbdf.Product

            Dim appDesc As String = $"{appId} - {sysDBInfo.DBAppName} ({sysDBInfo.DBAppVersion})"
            Win32.ConsoleTitle = $"{Win32.ConsoleTitle} - {appDesc}"
            msgTitle = String.Format(My.Resources.MsgDBMigTitle, appDesc)

            AnywhereDBHelper.FixAnyLogfile(sysDBInfo)

            Dim isFirstVersion As Boolean = False
            ' CInt of the stored version text throws for a non-numeric value, which the Catch
            ' turns into -1.
            Dim oldDBVersionNr As Integer = CInt(sysDBInfo.GetDBVersion(appId))
            _Parameters.OldDBVerNr = oldDBVersionNr
            newShemaVersion = dbdf.GetLastVersion.Number

            If newShemaVersion < 0 Then
                Throw New InvalidOperationException($"DB-Version aus Schemafile konnte nicht gelesen werden. Schemafile: {_Parameters.DBShemaFilePath}")
            End If

            ' Set by /chkshema: skips every comparison, so the migration runs even when versions
            ' are equal or the database is newer.
            If _Parameters.CheckDatabaseShema Then
                LogFileWriter.Instance.Write(_Parameters.LogFilePath, "ACHTUNG! Schema-Versionsprüfung wurde ignoriert!")
                Return 0 'Ausführen
            End If

            If oldDBVersionNr = newShemaVersion Then

                Dim msg As String = "Die Datenbank ist breits auf dem neusten Stand. DB-Migration wird beendet."
                LogFileWriter.Instance.Write(_Parameters.LogFilePath, msg)
                Console.WriteLine(msg)
                Return 1 ' Stop
            ElseIf oldDBVersionNr <= 0 Then
                isFirstVersion = True
                oldDBVersionNr = FirstVersionNumber(dbdf)
            End If

            ' Only an existing database in interactive mode asks for confirmation; the default
            ' button is No, so pressing Enter declines and returns 2.
            If oldDBVersionNr <= newShemaVersion Then
                If Not isFirstVersion Then
                    If Not _Parameters.Silent Then

                        If MessageBox.Show(CreateMsg(sysDBInfo, oldDBVersionNr, newShemaVersion), msgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then

                            Dim msg As String = "DB-Migration wurde vom Benutzer abgebrochen."
                            LogFileWriter.Instance.Write(_Parameters.LogFilePath, msg)
                            Console.WriteLine(msg)
                            Return 2 'Abbrechen. DB-Migration passt nicht.
                        Else
                            Return 0 'Migration Ausführen
                        End If
                    Else
                        Return 0 'Migration Ausführen
                    End If
                Else
                    Return 0 'Migration Ausführen
                End If
            ElseIf oldDBVersionNr > newShemaVersion Then
                If Not _Parameters.Silent Then
                    MessageBox.Show(String.Format(My.Resources.MsgDBMigDBisNewer, newShemaVersion, oldDBVersionNr), msgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                End If
                Return 3 ' Stop
            End If
            Return 1

        Catch ex As Exception
            Dim errMsg As String = "CheckAndMigrateDB - Error: " & ex.Message & vbCrLf & "StackTrace:" & vbCrLf & ex.StackTrace
            LogFileWriter.Instance.Write(_Parameters.LogFilePath, errMsg)

            Console.WriteLine(errMsg)

            If Not _Parameters.Silent Then
                MessageBox.Show(errMsg, msgTitle & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Min throws on a schema file with no versions, and the exception reaches the Catch in
    ''' CheckAndMigrateDB. -1 is returned only when ItemByNumber finds no entry for the minimum.
    ''' </summary>
    Private Function FirstVersionNumber(dbdf As DBDefinitionFile) As Integer
        Dim ver As DBVersion = dbdf?.Versions.ItemByNumber(dbdf.Versions.Min(Function(a) a.Number))
        If ver Is Nothing Then
            Return -1
        Else
            Return ver.Number
        End If
    End Function

    ''' <summary>
    ''' The resource text takes four values; a DB1 database fills the last one with its file, while
    ''' any other type uses the server name.
    ''' </summary>
    Private Function CreateMsg(dbInfo As SysDBInfo, oldDBVersion As Integer, shemaVersion As Integer) As String
        If dbInfo.DBAppType = DBAppType.DB1 Then
            Return String.Format(My.Resources.MsgDBMigRequired, oldDBVersion, shemaVersion, dbInfo.DBName, dbInfo.DBFile)
        Else
            Return String.Format(My.Resources.MsgDBMigRequired, oldDBVersion, shemaVersion, dbInfo.DBName, dbInfo.DBServerName)
        End If
    End Function

    ''' <summary>
    ''' Called before the first log write and again when no migration is needed; it does nothing
    ''' when the path is empty or the file is absent.
    ''' </summary>
    Private Sub DeleteLogFile()
        If Not String.IsNullOrWhiteSpace(_Parameters.LogFilePath) Then
            If IO.File.Exists(_Parameters.LogFilePath) Then
                IO.File.Delete(_Parameters.LogFilePath)
                Console.WriteLine("Log-File wurde gelöscht.")

            End If
        End If
    End Sub

    ''' <summary>
    ''' The result comes from HasErrors on the Parameters object, so its own validation decides
    ''' success.
    ''' </summary>
    Private Function ReadArguments(args() As String) As Boolean

        _Parameters = New Parameters

        _Parameters.EndEdit()

        If args Is Nothing Then Return False
        If args.Length = 0 Then Return False

        _Parameters.BeginEdit()

        ' Arguments starting with "-" or "/" are options and anything else is a file path; an
        ' unrecognised option matches no branch and is ignored without any error.
        For Each argument As String In args
            If argument.StartsWith("-", StringComparison.OrdinalIgnoreCase) OrElse
               argument.StartsWith("/", StringComparison.OrdinalIgnoreCase) Then
                ' The first matching key wins, and IndexOf finds a key anywhere after the leading
                ' sign, not just at its start. The order of these checks therefore decides which
                ' key claims an argument whose value contains another key's text. Substring
                ' assumes the key starts right after the sign: "-db:Sales" gives Substring(4) =
                ' "Sales". /trust counts only right after the sign, so a connection string's
                ' Trusted_Connection stays with /conn:.
                If argument.IndexOf("sqlsrv:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.SqlServer = argument.Substring("sqlsrv:".Length + 1)
                ElseIf argument.IndexOf("db:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.Database = argument.Substring("db:".Length + 1)
                ElseIf argument.IndexOf("uid:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.UserName = argument.Substring("uid:".Length + 1)
                ElseIf argument.IndexOf("pwd:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.Password = argument.Substring("pwd:".Length + 1)
                ElseIf argument.IndexOf("trust", 1, StringComparison.OrdinalIgnoreCase) = 1 Then
                    _Parameters.Trusted = True
                ElseIf argument.IndexOf("conn:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.ConnectionString = argument.Substring("conn:".Length + 1)
                ElseIf argument.IndexOf("provider:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.Provider = argument.Substring("provider:".Length + 1)
                ElseIf argument.IndexOf("log:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.LogFilePath = argument.Substring("log:".Length + 1)
                ElseIf argument.IndexOf("script:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    ' Also sets CreateScript, which in Main keeps the database version unchanged
                    ' after the workflow.
                    _Parameters.SqlScriptFilePath = argument.Substring("script:".Length + 1)
                    _Parameters.CreateScript = True
                ElseIf argument.IndexOf("chkshema", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.CheckDatabaseShema = True
                ElseIf argument.IndexOf("chkonly", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.CheckOnly = True
                ElseIf argument.IndexOf("createtbl", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.CreateTables = True
                ElseIf argument.IndexOf("relnocheck", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.RelNoCheck = True
                ElseIf argument.IndexOf("norel", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.NoRelations = True
                ElseIf argument.IndexOf("timeout:", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    ' CInt on a non-numeric value throws here; ReadArguments has no handler, so
                    ' Main's outer Catch returns -1.
                    _Parameters.CmdTimeout = CInt(argument.Substring("timeout:".Length + 1))
                ElseIf argument.IndexOf("fixRelData", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.FixRelationData = True
                ElseIf argument.IndexOf("silent", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.Silent = True
                ElseIf argument.IndexOf("test", 1, StringComparison.OrdinalIgnoreCase) > -1 Then
                    _Parameters.IsTest = True
                End If
            Else
                ' Extension comparisons ignore case, so "Shop.DBDF" is accepted as the schema
                ' file.
                If IO.File.Exists(argument) Then
                    Dim ext = IO.Path.GetExtension(argument)
                    If String.Equals(ext, ".dbdf", StringComparison.CurrentCultureIgnoreCase) Then
                        _Parameters.DBShemaFilePath = argument
                    ElseIf String.Equals(ext, ".mga", StringComparison.CurrentCultureIgnoreCase) Then
                        _ParameterErrorMsg = "Angeben einer Parameter-Datei wurde noch nicht implementiert!"
                    Else
                        _ParameterErrorMsg = $"Der angegebene Pfad ""{argument}"" hat eine falsche Dateiendung. Gültige Dateiendungen sind "".dbdf"" oder "".mga""."
                    End If
                Else
                    _ParameterErrorMsg = $"Der angegebene Pfad ""{argument}"" wurde nicht gefunden."
                End If
            End If
        Next

        _Parameters.EndEdit()

        Return Not _Parameters.HasErrors

    End Function



#Region "Log-Files"

    ''' <summary>
    ''' One name per schema file per day: "Shop.dbdf" gives "Shop-Mig-&lt;yyyy-MM-dd&gt;.log", and
    ''' "DBMigration-&lt;yyyy-MM-dd&gt;.log" is used when no schema path is set.
    ''' </summary>
    Private Function GetLogfileName() As String
        If Not String.IsNullOrWhiteSpace(_Parameters.DBShemaFilePath) Then
            Return $"{IO.Path.GetFileNameWithoutExtension(_Parameters.DBShemaFilePath)}-Mig-{ Date.Now.ToString("yyyy-MM-dd")}.log"
        Else
            Return $"DBMigration-{ Date.Now.ToString("yyyy-MM-dd")}.log"
        End If
    End Function

    ''' <summary>
    ''' The folder lives under the machine-wide application data folder and is created on demand, so
    ''' callers can write to it directly.
    ''' </summary>
    Private Function GetMigAppDataPath() As String
        Dim res As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        res = IO.Path.Combine(res, "Ixtelix", "Tools", "DBMigLogs")
        If Not IO.Directory.Exists(res) Then
            IO.Directory.CreateDirectory(res)
        End If
        Return res
    End Function

#End Region

#Region "App-Info"

    Friend Function GetAppInfo() As String
        Dim sb As New Text.StringBuilder
        Dim asm = Reflection.Assembly.GetExecutingAssembly
        Dim asmName = asm.GetName
        Dim fileInfo = FileVersionInfo.GetVersionInfo(New Uri(asm.CodeBase).LocalPath)

        Dim ver As Version = Version.Parse(fileInfo.FileVersion)

        sb.AppendLine(asmName.Name)
        sb.AppendLine(fileInfo.LegalCopyright)
        sb.Append("Version ")
        sb.Append(ver.ToString(3))
        sb.Append(" Build ")
        sb.AppendLine(ver.Revision.ToString)
        sb.Append(StrDup(80, "-"c))

        Return sb.ToString
    End Function

    ''' <summary>
    ''' UnescapeDataString turns escaped characters such as %20 in the assembly's code-base path
    ''' back into the real folder name before ParameterDesc.rtf is looked up next to the executable.
    ''' </summary>
    Friend Sub OpenDocumentation()
        Dim pfad As String = IO.Path.Combine(IO.Path.GetDirectoryName(Uri.UnescapeDataString(New UriBuilder(Reflection.Assembly.GetExecutingAssembly().CodeBase).Path)), "ParameterDesc.rtf")
        If IO.File.Exists(pfad) Then
            OpenWithDefaultProgram(pfad)
        Else
            MessageBox.Show($"Die Datei ""{pfad}"" konnte nicht gefunden werden.", "DB-Migration Tool Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

#End Region

End Module
