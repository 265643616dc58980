''' <summary>
''' Starts the built program under Mono as its user starts it, in a working folder of its own
''' with the stand-in database's data there, and returns its exit code and console output.
''' </summary>
Public NotInheritable Class ProgramRun
    Implements IDisposable

    Public ReadOnly Property Folder As String = Path.Combine(Path.GetTempPath(), "DBMigTest-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public ReadOnly Property DataFolder As String
        Get
            Return Path.Combine(Folder, "data")
        End Get
    End Property

    Public Function Start(ParamArray args() As String) As (ExitCode As Integer, Output As String)
        Dim exe As String = New Uri(GetType(Parameters).Assembly.CodeBase).LocalPath
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a)))) With {
            .WorkingDirectory = Folder,
            .UseShellExecute = False,
            .RedirectStandardInput = True,
            .RedirectStandardOutput = True,
            .RedirectStandardError = True}
        psi.EnvironmentVariables("DBMIG_STANDIN_DATA") = DataFolder
        Using p As Process = Process.Start(psi)
            p.StandardInput.Close()
            Dim errTask = p.StandardError.ReadToEndAsync()
            Dim output As String = p.StandardOutput.ReadToEnd()
            If Not p.WaitForExit(120000) Then p.Kill()
            Return (p.ExitCode, output & errTask.Result)
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
