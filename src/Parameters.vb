' Holds the settings of a database schema update run as named values on an editable base object,
' and each public property stands for one command-line switch shown in its DisplayName. Validating
' checks how the settings combine and attaches error messages to individual properties.
' GetConnectionString either returns the given connection string or builds one for the chosen
' provider, and DBInfo and TestConnection both rely on it. CreateCommandLine turns the current
' values back into switches, and OnPropertyChanged keeps the derived CommandLine text refreshed
' whenever another property changes. GetLogText writes the browsable settings out with the
' password masked.
Imports System.ComponentModel
Imports System.Text
Imports System.Data.Common
Imports Ixtelix.Core
Imports Ixtelix.Data.Core
Imports Ixtelix.Data.Info

''' <summary>
''' Objekt in dem alle Einstellungen gespeichert werden
''' </summary>
Public Class Parameters
    Inherits EditableObject

    ''' <summary>
    ''' Message from the last failed TestConnection. It is cleared at the start of each test and
    ''' combined with the base object's error text in ErrText.
    ''' </summary>
    Private _errText As String
    ''' <summary>
    ''' Cached DatabaseInfo that DBInfo replaces whenever the provider or the connection string
    ''' differs from the cached one.
    ''' </summary>
    Private _dbInfo As DatabaseInfo

    ''' <summary>
    ''' Pfad zur Datenbankstruktur-Datei
    ''' </summary>
    <DisplayName("DB-Schema (<Path>)")>
    <Browsable(True)>
    Public Property DBShemaFilePath As String
        Get
            ' Each property reads and writes its value through the base object's store, keyed by
            ' the property name. The second argument serves as the default when nothing has been
            ' set, here an empty string.
            Return GetData(NameOf(DBShemaFilePath), "")
        End Get
        Set(value As String)
            SetData(NameOf(DBShemaFilePath), value)
        End Set
    End Property

    ''' <summary>
    ''' Servername
    ''' </summary>
    <DisplayName("/sqlsrv:<name>")>
    <Browsable(True)>
    Public Property SqlServer As String
        Get
            Return GetData(NameOf(SqlServer), "")
        End Get
        Set(value As String)
            SetData(NameOf(SqlServer), value)
        End Set
    End Property

    ''' <summary>
    ''' Datenbank in der die Tabellen angelegt werden sollen
    ''' </summary>
    ''' <returns>Name der Datenbank</returns>
    <DisplayName("/db:<name>")>
    <Browsable(True)>
    Public Property Database As String
        Get
            Return GetData(NameOf(Database), "")
        End Get
        Set(value As String)
            SetData(NameOf(Database), value)
        End Set
    End Property

    ''' <summary>
    ''' Benutzername mit dem die DB-Anmeldung erflogen soll (Falls nicht Windows Authentifizierung Verwendung finden soll)
    ''' </summary>
    ''' <returns>Benutzername</returns>
    <DisplayName("/uid:<name>")>
    <Browsable(True)>
    Public Property UserName As String
        Get
            Return GetData(NameOf(UserName), "")
        End Get
        Set(value As String)
            SetData(NameOf(UserName), value)
        End Set
    End Property

    ''' <summary>
    ''' Passwort des Benutzers (wird nur gesetzt wenn /uid:<name> oder /conn:<connectionstring> angegeben ist)
    ''' </summary>
    ''' <returns>Das Passwort</returns>
    <DisplayName("/pwd:<password>")>
    <Browsable(True)>
    Public Property Password As String
        Get
            Return GetData(NameOf(Password), "")
        End Get
        Set(value As String)
            SetData(NameOf(Password), value)
        End Set
    End Property

    ''' <summary>
    ''' Windows Authentifizierung verwenden
    ''' </summary>
    ''' <returns>True oder False</returns>
    <DisplayName("/trust")>
    <Browsable(True)>
    Public Property Trusted As Boolean
        Get
            Return GetData(NameOf(Trusted), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(Trusted), value)
        End Set
    End Property

    ''' <summary>
    ''' Bestimmen welchen Provider man verwenden möchte(anstatt sql wird der moderne OLEDB-Provider Microsoft OLE DB Driver for SQL Server verwendet)
    ''' </summary>
    ''' <returns>sql, odbc oder oledb</returns>
    <DisplayName("/provider:<sql|odbc|oledb>")>
    <Browsable(True)>
    Public Property Provider As String
        Get
            Return GetData(NameOf(Provider), "")
        End Get
        Set(value As String)
            SetData(NameOf(Provider), value)
        End Set
    End Property

    ''' <summary>
    ''' Verbindungszeichenfolge mit der man auf DB zugreifen kann
    ''' </summary>
    ''' <returns>Der Connection String</returns>
    <DisplayName("/conn:<connectionstring>")>
    <Browsable(True)>
    Public Property ConnectionString As String
        Get
            Return GetData(NameOf(ConnectionString), "")
        End Get
        Set(value As String)
            SetData(NameOf(ConnectionString), value)
        End Set
    End Property

    ''' <summary>
    ''' Alte DB-Version-Nummer (Wird von den Applikationen geladen)
    ''' </summary>
    ''' <returns>Die Versionsnummer</returns>
    <DisplayName("Old DB-Version number")>
    <Browsable(False)>
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public Property OldDBVerNr As Int32
        Get
            ' This value is hidden from property views. GetLogText skips it and CreateCommandLine
            ' never writes it, so it only lives in memory.
            Return GetData(NameOf(OldDBVerNr), 0)
        End Get
        Set(value As Int32)
            SetData(NameOf(OldDBVerNr), value)
        End Set
    End Property

    ''' <summary>
    ''' Pfad zum Logfile
    ''' </summary>
    <DisplayName("/log:<path>")>
    <Browsable(True)>
    Public Property LogFilePath As String
        Get
            Return GetData(NameOf(LogFilePath), "")
        End Get
        Set(value As String)
            SetData(NameOf(LogFilePath), value)
        End Set
    End Property

    ''' <summary>
    ''' Soll eine SQL-Script anstatt auf die Datenbank zu schreiben, soll ein SQL-Script erstellt werden
    ''' </summary>
    <DisplayName("/script:<path>")>
    <Browsable(True)>
    Public Property SqlScriptFilePath As String
        Get
            Return GetData(NameOf(SqlScriptFilePath), "")
        End Get
        Set(value As String)
            SetData(NameOf(SqlScriptFilePath), value)
        End Set
    End Property

    ''' <summary>
    ''' Soll nur ein Script erstellt werden (kein DB-Connection Window wird geöffnet)
    ''' </summary>
    ''' <returns>True or False</returns>
    <DisplayName("Script only")>
    <Browsable(True)>
    Public Property CreateScript As Boolean
        Get
            Return GetData(NameOf(CreateScript), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(CreateScript), value)
        End Set
    End Property

    ''' <summary>
    ''' Schalter mit dem die Überprüfung der Datenbankstuktur ausgelöst wird
    ''' </summary>
    ''' <returns>True or False</returns>
    <DisplayName("/chkshema")>
    <Browsable(True)>
    Public Property CheckDatabaseShema As Boolean
        Get
            Return GetData(NameOf(CheckDatabaseShema), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(CheckDatabaseShema), value)
        End Set
    End Property

    ''' <summary>
    ''' Soll nur die Datenbankschema-Überprüfung durchgeführt werden
    ''' </summary>
    ''' <returns>True or False</returns>
    <DisplayName("/chkonly")>
    <Browsable(True)>
    Public Property CheckOnly As Boolean
        Get
            Return GetData(NameOf(CheckOnly), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(CheckOnly), value)
        End Set
    End Property

    ''' <summary>
    ''' Eine neue Datenbank mit dem entsprechenden Datenbankschema erstellen
    ''' </summary>
    ''' <returns>True or False</returns>
    <DisplayName("/createtbl")>
    <Browsable(True)>
    Public Property CreateTables As Boolean
        Get
            Return GetData(NameOf(CreateTables), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(CreateTables), value)
        End Set
    End Property

    ''' <summary>
    ''' Relationsprüfung voe dem updating abschalten
    ''' </summary>
    ''' <returns>True or False</returns>
    <DisplayName("/relnocheck")>
    <Browsable(True)>
    Public Property RelNoCheck As Boolean
        Get
            Return GetData(NameOf(RelNoCheck), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(RelNoCheck), value)
        End Set
    End Property

    ''' <summary>
    ''' Nur die Tabellen sichern die nicht verbunden sind
    ''' </summary>
    ''' <returns>True or False</returns>
    <DisplayName("/norel")>
    <Browsable(True)>
    Public Property NoRelations As Boolean
        Get
            Return GetData(NameOf(NoRelations), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(NoRelations), value)
        End Set
    End Property

    ''' <summary>
    ''' Die Suchzeit auf den Server festlegen (300 Sekunden = Default)
    ''' </summary>
    <DisplayName("/timeout:<value>")>
    <Browsable(True)>
    Public Property CmdTimeout As Int32
        Get
            ' The default of 300 matches the value CreateCommandLine leaves out, so an untouched
            ' timeout produces no /timeout switch.
            Return GetData(NameOf(CmdTimeout), 300)
        End Get
        Set(value As Int32)
            SetData(NameOf(CmdTimeout), value)
        End Set
    End Property

    ''' <summary>
    ''' Prüft und behebt Relationfehler
    ''' </summary>
    ''' <returns>True of False</returns>
    <DisplayName("/fixRelData")>
    <Browsable(True)>
    Public Property FixRelationData As Boolean
        Get
            Return GetData(NameOf(FixRelationData), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(FixRelationData), value)
        End Set
    End Property

    ''' <summary>
    ''' Kein Meldung ausgeben sondern direkt eine Aktion ausführen
    ''' </summary>
    ''' <returns>True or False</returns>
    <DisplayName("/silent")>
    <Browsable(True)>
    Public Property Silent As Boolean
        Get
            Return GetData(NameOf(Silent), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(Silent), value)
        End Set
    End Property

    ''' <summary>
    ''' Aufruf im Testmodus
    ''' </summary>
    ''' <returns>True or False</returns>
    <DisplayName("/test")>
    <Browsable(True)>
    Public Property IsTest As Boolean
        Get
            Return GetData(NameOf(IsTest), False)
        End Get
        Set(value As Boolean)
            SetData(NameOf(IsTest), value)
        End Set
    End Property

    ''' <summary>
    ''' Anzeige der Befehlszeile
    ''' </summary>
    <DisplayName("Befehlszeile")>
    <Browsable(True)>
    Public ReadOnly Property CommandLine As String
        Get
            ' Built without the executable path. Because it is derived, OnPropertyChanged raises a
            ' change for it whenever any other property changes.
            Return CreateCommandLine(False)
        End Get
    End Property

    ''' <summary>
    ''' Liefer den <see cref="ProviderName">Provider</see>
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property ProviderName As ProviderName
        Get
            Dim provName As ProviderName
            ' Matches enum member names ignoring case. On an empty or unknown Provider the
            ' enum's None is returned.
            If [Enum].TryParse(Me.Provider, True, provName) Then
                Return provName
            Else
                ' Returning None gives DBInfo and Validating a single value to test for an empty
                ' or unparsable Provider.
                Return ProviderName.None
            End If
        End Get
    End Property

    ''' <summary>
    ''' Liefert den Dateipfad für DBRelationDataRepair.sql
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property SqlScrRelRepFilePath As String
        Get
            If String.IsNullOrWhiteSpace(SqlScriptFilePath) Then
                Return Nothing
            Else
                Return IO.Path.Combine(IO.Path.GetDirectoryName(SqlScriptFilePath), "DBRelationDataRepair.sql")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Liefert den Fehler text
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property ErrText As String
        Get
            ' _errText may be Nothing. VB string concatenation treats it as empty, so the result
            ' can start with a line break followed only by the base error text.
            Dim result As String = _errText
            If Not String.IsNullOrWhiteSpace(Me.Error) Then
                result += vbNewLine
                result += Me.Error
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Liefert ein Objekt <see cref="DatabaseInfo">DatabaseInfo</see> damit Informationen über die momentane DB-Version heruas gefunden werden können
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property DBInfo As DatabaseInfo
        Get
            ' Nothing is returned without caching while the provider is unknown or no
            ' connection string can be built, so a later read tries again. A changed provider
            ' or connection string makes a new one.
            If _dbInfo Is Nothing OrElse _dbInfo.ProviderName <> Me.ProviderName OrElse _dbInfo.ConnectionString <> GetConnectionString() Then
                If Me.ProviderName = ProviderName.None Then
                    Return Nothing
                Else
                    If String.IsNullOrWhiteSpace(Me.GetConnectionString) Then
                        Return Nothing
                    Else
                        ' The cached instance is replaced rather than updated, so code that kept
                        ' an earlier DBInfo still holds the old provider and connection string.
                        _dbInfo = New DatabaseInfo(Me.ProviderName, GetConnectionString, False, True)
                    End If
                End If
            End If
            Return _dbInfo
        End Get
    End Property

    ''' <summary>
    ''' Liefert den Connection String zu den verwendeten Provider und der entsprechenden Eistellungen
    ''' </summary>
    Public Function GetConnectionString() As String
        'Prüfen ob ein Connection String angegeben wurde
        If String.IsNullOrWhiteSpace(ConnectionString) Then
            ' This branch runs only when ConnectionString is blank, because a non-blank one is
            ' returned unchanged and server, database, Trusted and credentials are then ignored.
            ' An empty string comes back only when both server and database are blank; if only one
            ' of them is set, a string is still built from whatever is present.
            If String.IsNullOrWhiteSpace(SqlServer) AndAlso String.IsNullOrWhiteSpace(Database) Then
                Return ""
            End If
            'Connection String selber erzeugen
            Dim csBuilder As DbConnectionStringBuilder = Me.ProviderName.CreateDbConnectionStringBuilder
            ' Each provider uses its own keywords for the same settings. With Trusted set, the
            ' user name and password are left out entirely, even when they are filled in.
            Select Case Me.ProviderName
                Case ProviderName.SqlClient
                    csBuilder.Add("Data Source", SqlServer)
                    csBuilder.Add("Initial Catalog", Database)
                    If Trusted Then
                        csBuilder.Add("Integrated Security", "true")
                    Else
                        csBuilder.Add("User ID", UserName)
                        csBuilder.Add("Password", Password)
                    End If
                Case ProviderName.ODBC
                    csBuilder.Add("Driver", "{SQL Server}")
                    csBuilder.Add("Server", SqlServer)
                    csBuilder.Add("Database", Database)
                    If Trusted Then
                        csBuilder.Add("Trusted_Connection", "Yes")
                    Else
                        csBuilder.Add("Uid", UserName)
                        csBuilder.Add("Pwd", Password)
                    End If
                Case ProviderName.OLEDB
                    csBuilder.Add("Provider", "MSOLEDBSQL")
                    csBuilder.Add("Server", SqlServer)
                    csBuilder.Add("Database", Database)
                    If Trusted Then
                        csBuilder.Add("Trusted_Connection", "yes")
                    Else
                        csBuilder.Add("UID", UserName)
                        csBuilder.Add("PWD", Password)
                    End If
            End Select
            ' The builder joins the entries into keyword=value pairs separated by semicolons and
            ' quotes values where its format requires it.
            Return csBuilder.ConnectionString
        Else
            'Original Connection String liefern
            Return ConnectionString
        End If
    End Function

    ''' <summary>
    ''' Ausgabe der Einstellungen im Logfile
    ''' </summary>
    Public Function GetLogText() As String
        ' Writes a header line and a line of 80 dashes, then one line per listed property (its
        ' display name padded with dots, a colon and the current value), and closes with another
        ' dash line.
        Dim sb As New StringBuilder
        ' Descriptors come from the type, not the instance. Inherited public properties of the
        ' base class are included too and are listed whenever they are browsable.
        Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(GetType(Parameters))
        sb.AppendLine("Folgende Parameter-Einstellungen wurden verwendet:")
        sb.Append(StrDup(80, "-"c))
        For Each p As PropertyDescriptor In properties
            If String.Equals(p.Name, NameOf(OldDBVerNr), StringComparison.InvariantCultureIgnoreCase) = True Then
                Continue For
            End If
            ' This filter drops the properties marked Browsable(False), such as ProviderName,
            ' SqlScrRelRepFilePath, ErrText and DBInfo.
            If p.IsBrowsable = False Then
                Continue For
            End If
            ' CreateScript and CommandLine are browsable but are kept out of the log.
            If p.Name = NameOf(CreateScript) Then
                Continue For
            ElseIf p.Name = NameOf(CommandLine) Then
                Continue For
            End If
            ' The header is already in the builder, so this is always true here and every entry
            ' starts on a new line, the first one right after the dash line.
            If sb.Length > 0 Then
                sb.AppendLine()
            End If
            ' Pads the name so the colons line up, e.g. "/db:<name>" has 10 characters and gets 20
            ' dots. Names of 30 characters or more are written as they are.
            If p.DisplayName.Length < 30 Then
                sb.Append(p.DisplayName & StrDup(30 - p.DisplayName.Length, "."))
            Else
                sb.Append(p.DisplayName)
            End If
            sb.Append(": ")
            ' Only a non-empty password is masked, so an empty one shows as blank and tells the
            ' reader no password was given.
            If p.Name = NameOf(Password) AndAlso Not String.IsNullOrEmpty(Me.Password) Then
                sb.Append("********")
            Else
                ' Booleans come out as True or False, and strings as they are stored.
                sb.Append(p.GetValue(Me))
            End If
        Next
        sb.AppendLine()
        sb.Append(StrDup(80, "-"c))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Testen der Verbindung zur DB
    ''' </summary>
    ''' <returns>True or False</returns>
    Public Function TestConnection() As Boolean
        'Ergebnis
        Dim result As Boolean = True
        ' Both error stores are reset first, so ErrText reflects only this attempt.
        _errText = Nothing
        MyBase.SetError(Nothing)
        'Die Verbindung zur DB testen
        Try
            Dim cs As String = GetConnectionString()
            ' The connection is opened and closed again at once, only to prove it can be made. Any
            ' exception on the way, including one from building the connection string or creating
            ' the connection, ends up in the Catch block.
            Using conn As DbConnection = Me.ProviderName.CreateDbConnection(cs)
                conn.Open()
            End Using
        Catch ex As Exception
            result = False
            _errText = $"Es ist ein Fehler beim herstellen der Datenbankverbindung aufgetreten: {ex.Message}"
            ' The message is kept in _errText and also set on the base object, so ErrText can
            ' include it.
            MyBase.SetError(_errText)
        End Try
        'Ergebnis
        Return result
    End Function

    ''' <summary>
    ''' Überprüfung der einzelnen Werte zur Gültigkeit
    ''' </summary>
    Protected Overrides Function Validating() As Boolean
        'Ergebnis
        Dim result As Boolean = True
        'DB-Struktur
        If String.IsNullOrWhiteSpace(DBShemaFilePath) Then
            ' Every check runs even after one fails. Each failure sets result to False and
            ' attaches its own message to the named property, so one property can collect several
            ' messages, e.g. a wrong extension and a missing file both go to DBShemaFilePath.
            result = False
            Me.SetColumnError("Es muss eine DB-Schema-Datei angegeben werden.", NameOf(DBShemaFilePath))
        Else
            'Die Erweiterung überprüfen
            If String.Equals(IO.Path.GetExtension(Me.DBShemaFilePath), ".dbdf", StringComparison.OrdinalIgnoreCase) = False Then
                result = False
                Me.SetColumnError($"Die angegebene Datei hat die falsche Dateiendung ""{IO.Path.GetExtension(Me.DBShemaFilePath)}"". Gültig ist "".dbdf""", NameOf(DBShemaFilePath))
            End If
            'Die Datei muss exsistieren
            If System.IO.File.Exists(Me.DBShemaFilePath) = False Then
                result = False
                Me.SetColumnError($"Die angegebene Datei ""{Me.DBShemaFilePath}"" konnte nicht gefunden werden.", NameOf(DBShemaFilePath))
            End If
        End If
        'Provider
        If String.IsNullOrWhiteSpace(Me.Provider) Then
            result = False
            Me.SetColumnError("Es wurde kein Provider angegeben. Gültige Werte sind: sql, odbc oder oledb", NameOf(Provider))
        Else
            Dim prov As ProviderName
            ' Parsed the same way as the ProviderName property (enum member names, ignoring case),
            ' so a value accepted here also gives a usable ProviderName.
            If [Enum].TryParse(Me.Provider, True, prov) = False Then
                result = False
                Me.SetColumnError($"Der angegebene Provider ""{Me.Provider}"" ist ungültig.", NameOf(Provider))
            End If
        End If
        'Connection-String oder Servername angeben
        If CreateTables = True And CreateScript = True Then
            'Tabellen werden nur per Script erstellt, keine Verbindungsangaben nötig
        Else
            ' Without a connection string, a server and a database are required, plus a user name
            ' unless Trusted is set. The password may stay blank.
            If String.IsNullOrWhiteSpace(Me.ConnectionString) Then
                If String.IsNullOrWhiteSpace(Me.SqlServer) Then
                    result = False
                    Me.SetColumnError("Wenn kein Connection String angegeben wurde muss ein SQL-Server Name angegeben werden.", NameOf(SqlServer))
                End If
                If String.IsNullOrWhiteSpace(Me.Database) Then
                    result = False
                    Me.SetColumnError("Es muss einen Datenbanknamen angegeben werden.", NameOf(Database))
                End If
                If Me.Trusted = False Then
                    If String.IsNullOrWhiteSpace(Me.UserName) Then
                        'Error
                        result = False
                        Me.SetColumnError("Der Benutzername zum Anmelden fehlt.", NameOf(UserName))
                    End If
                End If
            Else
                'Servername und/oder Datenbankname dürfen nicht angegeben sein
                If Me.ProviderName = ProviderName.None Then
                    'Fehler kommt weiter oben vor
                Else
                    ' With a connection string, it is parsed for the chosen provider. A string
                    ' that names a DSN needs no database, and any other one must contain a
                    ' database. The error is attached to ConnectionString.
                    Dim connHelper As New DbConnectionStringHelper(Me.ProviderName) With {.ConnectionString = Me.ConnectionString}
                    If String.IsNullOrWhiteSpace(connHelper.DSN) Then
                        If String.IsNullOrWhiteSpace(connHelper.Database) = True Then
                            result = False
                            Me.SetColumnError("Es muss einen Datenbanknamen angegeben werden.", NameOf(ConnectionString))
                        End If
                    End If
                End If
            End If
        End If
        'Logging
        If String.IsNullOrWhiteSpace(Me.LogFilePath) = False Then
            ' Only the directory has to exist, not the log file itself. A bare file name such as
            ' "run.log" has an empty directory part, for which Directory.Exists returns False, so
            ' it is rejected.
            If IO.Directory.Exists(IO.Path.GetDirectoryName(Me.LogFilePath)) = False Then
                result = False
                Me.SetColumnError($"Das Verzeichnis ""{IO.Path.GetDirectoryName(Me.LogFilePath)}"" in das das Logfile geschrieben werden soll konnte nicht gefunden werden.", NameOf(LogFilePath))
            End If
        End If
        'Script
        If Me.CreateScript Then
            ' The script path is checked only when CreateScript is set, following the same
            ' directory rule as the log path.
            If String.IsNullOrWhiteSpace(Me.SqlScriptFilePath) Then
                result = False
                Me.SetColumnError("Wenn ein SQL-Script erstellt werden soll muss einen Pfad für das SQL-Script angegeben werden.", NameOf(SqlScriptFilePath))
            Else
                If IO.Directory.Exists(IO.Path.GetDirectoryName(Me.SqlScriptFilePath)) = False Then
                    result = False
                    Me.SetColumnError($"Das Verzeichnis ""{IO.Path.GetDirectoryName(Me.SqlScriptFilePath)}"" in das das SQL-Script geschrieben werden soll konnte nicht gefunden werden.", NameOf(SqlScriptFilePath))
                End If
            End If
        End If
        'Helper options
        If Me.CreateTables = True AndAlso Me.CreateScript = False Then
            ' Together with the earlier skip of the connection checks, this means /createtbl
            ' always produces a script and never needs a connection.
            result = False
            Me.SetColumnError("Wenn /createtbl angegeben wird muss auch der Parameter /script:<path> angegeben werden.", NameOf(SqlScriptFilePath))
        End If
        'Helper options
        If Me.CheckOnly = True Then
            ' Both conditions are checked separately, so a /chkonly without /chkshema and without
            ' a log reports two messages on CheckOnly.
            If Me.CheckDatabaseShema = False Then
                result = False
                Me.SetColumnError("Der Parameter /chkonly kann nur zusammen mit dem Parameter /chkshema und /log:<path> verwendet werden.", NameOf(CheckOnly))
            End If
            If String.IsNullOrWhiteSpace(Me.LogFilePath) = True Then
                result = False
                Me.SetColumnError("Kein Log-File angegeben. Der Parameter /chkonly kann nur zusammen mit dem Parameter /chkshema und /log:<path> verwendet werden.", NameOf(CheckOnly))
            End If
        End If
        'Ergebnis liefern
        Return result
    End Function

    ''' <summary>
    ''' Erzeugt die Befehlszeile zum Update
    ''' </summary>
    Friend Function CreateCommandLine(ByVal withAppExe As Boolean) As String
        'Erzeugung der Commands
        Dim sb As New StringBuilder
        'Am Anfang der Application-Name
        If withAppExe Then
            ' CodeBase is a file URI. UriBuilder.Path holds its escaped path, and unescaping turns
            ' for example %20 back into a space before the path is wrapped in quotes.
            Dim assemblyLocation As String = Uri.UnescapeDataString(New UriBuilder(Reflection.Assembly.GetExecutingAssembly.CodeBase).Path)
            sb.Append(""""c)
            sb.Append(assemblyLocation)
            sb.Append(""""c)
        End If
        ' The schema path comes first and carries no switch, so it is read as a positional
        ' argument.
        If String.IsNullOrWhiteSpace(Me.DBShemaFilePath) = False Then
            ' A space is added only when something already precedes this part, so the result never
            ' starts with a space when the executable is left out.
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append(""""c)
            sb.Append(Me.DBShemaFilePath)
            sb.Append(""""c)
        End If
        If String.IsNullOrWhiteSpace(Me.SqlServer) = False Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/sqlsrv:")
            sb.Append(""""c)
            sb.Append(Me.SqlServer)
            sb.Append(""""c)
        End If
        If String.IsNullOrWhiteSpace(Me.Database) = False Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/db:")
            sb.Append(""""c)
            sb.Append(Me.Database)
            sb.Append(""""c)
        End If
        ' User name and password are written only when Trusted is off. With Trusted on, /trust is
        ' written instead, even if credentials are still stored.
        If Me.Trusted = False Then
            If String.IsNullOrWhiteSpace(Me.UserName) = False Then
                If sb.Length > 0 Then sb.Append(" "c)
                sb.Append("/uid:")
                sb.Append(""""c)
                sb.Append(Me.UserName)
                sb.Append(""""c)
            End If
            If String.IsNullOrWhiteSpace(Me.Password) = False Then
                If sb.Length > 0 Then sb.Append(" "c)
                sb.Append("/pwd:")
                sb.Append(""""c)
                sb.Append(Me.Password)
                sb.Append(""""c)
            End If
        Else
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/trust")
        End If
        If String.IsNullOrWhiteSpace(Me.ConnectionString) = False Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/conn:")
            sb.Append(""""c)
            sb.Append(Me.ConnectionString)
            sb.Append(""""c)
        End If
        ' Provider, like the timeout, is written without quotes, while all other values are
        ' quoted.
        If String.IsNullOrWhiteSpace(Me.Provider) = False Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/provider:")
            sb.Append(Me.Provider)
        End If
        If String.IsNullOrWhiteSpace(Me.LogFilePath) = False Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/log:")
            sb.Append(""""c)
            sb.Append(Me.LogFilePath)
            sb.Append(""""c)
        End If
        ' The script path is written only with CreateScript, so a path set without it is dropped
        ' from the command line.
        If Me.CreateScript Then
            If String.IsNullOrWhiteSpace(Me.SqlScriptFilePath) = False Then
                If sb.Length > 0 Then sb.Append(" "c)
                sb.Append("/script:")
                sb.Append(""""c)
                sb.Append(Me.SqlScriptFilePath)
                sb.Append(""""c)
            End If
        End If
        If Me.CheckDatabaseShema = True Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/chkshema")
        End If
        If Me.CheckOnly = True Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/chkonly")
        End If
        If Me.CreateTables = True Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/createtbl")
        End If
        If Me.RelNoCheck = True Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/relnocheck")
        End If
        If Me.NoRelations = True Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/norel")
        End If
        ' The timeout is left out at the default 300 and when it is negative, e.g. 600 gives
        ' "/timeout:600" and 0 gives "/timeout:0".
        If CmdTimeout >= 0 AndAlso CmdTimeout <> 300 Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/timeout:")
            sb.Append(CmdTimeout)
        End If
        If Me.FixRelationData = True Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/fixRelData")
        End If
        If Me.Silent = True Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/silent")
        End If
        If Me.IsTest = True Then
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append("/test")
        End If
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Any change other than to CommandLine first raises a change for CommandLine, so bound views
    ''' refresh the derived text. The check stops CommandLine from being reported twice when it is
    ''' itself the changed property.
    ''' </summary>
    Protected Overrides Sub OnPropertyChanged(<Runtime.CompilerServices.CallerMemberName> Optional propertyName As String = Nothing)
        If propertyName <> NameOf(CommandLine) Then
            MyBase.OnPropertyChanged(NameOf(CommandLine))
        End If
        MyBase.OnPropertyChanged(propertyName)
    End Sub

End Class
