' Gives a process without a console a console window on demand through kernel32. ShowConsole
' allocates one only if none is attached, sets its title from ConsoleTitle, rebinds Console's
' output and error writers to it and then prints the application info. HideConsole detaches the
' console again. ConsoleTitle has to be set before ShowConsole for the title to take effect.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security

''' <summary>
''' Skips the runtime's security stack walk on each call into the native functions declared here.
''' </summary>
<SuppressUnmanagedCodeSecurity()>
Friend Module Win32

    Private Const Kernel32_DllName = "kernel32.dll"
    Private _ConsoleTitle As String

    <DllImport(Kernel32_DllName, EntryPoint:="AllocConsole")>
    Private Function AllocConsole() As Boolean
    End Function

    <DllImport(Kernel32_DllName, EntryPoint:="FreeConsole")>
    Private Function FreeConsole() As Boolean
    End Function

    <DllImport(Kernel32_DllName, EntryPoint:="GetConsoleWindow")>
    Private Function GetConsoleWindow() As IntPtr
    End Function

    <DllImport(Kernel32_DllName, EntryPoint:="GetConsoleOutputCP")>
    Private Function GetConsoleOutputCP() As Integer
    End Function

    Private ReadOnly Property HasConsole As Boolean
        Get
            ' GetConsoleWindow returns zero when no console is attached to the process.
            Return GetConsoleWindow() <> IntPtr.Zero
        End Get
    End Property

    Public Property ConsoleTitle As String
        Get
            Return _ConsoleTitle
        End Get
        Set(value As String)
            _ConsoleTitle = value
        End Set
    End Property

    Public Sub ShowConsole()
        If HasConsole = False Then
            AllocConsole()
            Console.Title = ConsoleTitle
            ' Must run after AllocConsole and before the first write below, otherwise the
            ' WriteLine could go to writers bound before the console existed.
            InvalidateOutAndError()
            Console.WriteLine(Main.GetAppInfo)
        End If
    End Sub

    Public Sub HideConsole()
        If HasConsole Then
            ' FreeConsole is called only while a console is attached.
            FreeConsole()
        End If
    End Sub

    Private Sub InvalidateOutAndError()
        Dim consoleType As Type = GetType(Console)
        ' Looks up private members of System.Console by name. If any of them is missing, GetField
        ' or GetMethod returns Nothing and the calls below throw.
        Dim outField As Reflection.FieldInfo = consoleType.GetField("_out", Reflection.BindingFlags.[Static] Or Reflection.BindingFlags.NonPublic)
        Dim errorField As Reflection.FieldInfo = consoleType.GetField("_error", Reflection.BindingFlags.[Static] Or Reflection.BindingFlags.NonPublic)
        Dim initializeStdOutError As Reflection.MethodInfo = consoleType.GetMethod("InitializeStdOutError", Reflection.BindingFlags.[Static] Or Reflection.BindingFlags.NonPublic)
        'set initial null value, this does not throw exception, because of the next call
        outField.SetValue(Nothing, Nothing)
        errorField.SetValue(Nothing, Nothing)
        'Initializes them directly. When we use just Console.WriteLine
        'this two fields are set too via EnsureInitialized, but we redirecting output before this
        'so they need to be initialized here
        initializeStdOutError.Invoke(Nothing, New Object() {True})
    End Sub

    Private Sub SetOutAndErrorNull()
        ' Sends all console output and error text to TextWriter.Null, which discards it.
        Console.SetOut(TextWriter.Null)
        Console.SetError(TextWriter.Null)
    End Sub

End Module
