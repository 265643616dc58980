Imports System.Text

''' <summary>
''' Starts the built program under Mono as its user starts it, in a working folder of its own
''' with the stand-in database's data there, and returns its exit code and console output.
''' </summary>
Public NotInheritable Class ProgramRun
    Implements IDisposable

    ''' <summary>A schema file of two versions: version 2 changes Customer and adds Order and a relation.</summary>
    Public Const Schema As String =
"<DBDefinition Product=""Shop"">
  <Version Number=""1"">
    <Table Name=""Customer"">
      <Column Name=""Id"" Type=""int"" Nullable=""false"" Identity=""true"" />
      <Column Name=""Name"" Type=""nvarchar(100)"" />
      <PrimaryKey Name=""PK_Customer"" Columns=""Id"" />
    </Table>
  </Version>
  <Version Number=""2"">
    <Table Name=""Customer"">
      <Column Name=""Id"" Type=""int"" Nullable=""false"" Identity=""true"" />
      <Column Name=""Name"" Type=""nvarchar(200)"" />
      <PrimaryKey Name=""PK_Customer"" Columns=""Id"" />
    </Table>
    <Table Name=""Order"">
      <Column Name=""Id"" Type=""int"" Nullable=""false"" Identity=""true"" />
      <Column Name=""CustomerId"" Type=""int"" />
      <PrimaryKey Name=""PK_Order"" Columns=""Id"" />
    </Table>
  </Version>
  <Relation Name=""FK_Order_Customer"" Table=""Order"" Columns=""CustomerId"" RefTable=""Customer"" RefColumns=""Id"" />
</DBDefinition>"

    ''' <summary>The switches of a connection to the stand-in database "shop" on server "srv".</summary>
    Public Shared ReadOnly Connection As String() = {"Shop.dbdf", "/provider:sql", "/sqlsrv:srv", "/db:shop", "/trust"}

    Public ReadOnly Property Folder As String = Path.Combine(Path.GetTempPath(), "DBMigTest-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "Shop.dbdf"), Schema)
    End Sub

    Public ReadOnly Property DataFolder As String
        Get
            Return Path.Combine(Folder, "data")
        End Get
    End Property

    Public ReadOnly Property DatabaseFolder As String
        Get
            Return Path.Combine(DataFolder, "srv", "shop")
        End Get
    End Property

    Public Function FilePath(name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    ''' <summary>The version the stand-in database keeps for the product, as SysDBInfo stored it.</summary>
    Public Property StoredVersion As String
        Get
            Dim f As String = Path.Combine(DatabaseFolder, "versions.txt")
            Return If(File.Exists(f), File.ReadAllText(f).Trim(), "")
        End Get
        Set(value As String)
            Directory.CreateDirectory(DatabaseFolder)
            File.WriteAllText(Path.Combine(DatabaseFolder, "versions.txt"), "Shop=" & value)
        End Set
    End Property

    ''' <summary>The batches the stand-in database executed, "" when none.</summary>
    Public Function RecordedBatches() As String
        Dim f As String = Path.Combine(DatabaseFolder, "batches.sql")
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    Public Function ReadLog(name As String) As String
        Return File.ReadAllText(FilePath(name), Encoding.GetEncoding(1252))
    End Function

    Public Function Start(ParamArray args() As String) As (ExitCode As Integer, Output As String)
        Dim exe As String = New Uri(GetType(Parameters).Assembly.CodeBase).LocalPath
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a)))) With {
            .WorkingDirectory = Folder,
            .UseShellExecute = False,
            .RedirectStandardInput = True,
            .RedirectStandardOutput = True,
            .RedirectStandardError = True}
        psi.EnvironmentVariables(Ixtelix.Data.StandInDatabase.DataFolderSetting) = DataFolder
        Using p As Process = Process.Start(psi)
            p.StandardInput.Close()
            Dim errTask = p.StandardError.ReadToEndAsync()
            Dim output As String = p.StandardOutput.ReadToEnd()
            If Not p.WaitForExit(120000) Then p.Kill()
            Return (p.ExitCode, output & errTask.Result)
        End Using
    End Function

    ''' <summary>Starts the program with the stand-in connection and the given switches.</summary>
    Public Function StartWithConnection(ParamArray switches() As String) As (ExitCode As Integer, Output As String)
        Return Start(Connection.Concat(switches).ToArray())
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
