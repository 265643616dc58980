Public Module Utilities

    ''' <summary>
    ''' Methode um einen String genau die angegebene Länge hinzubekommen
    ''' </summary>
    ''' <param name="value">Wert</param>
    ''' <param name="width">Länge</param>
    ''' <returns>Wert in Länge</returns>
    Public Function ToLen(ByVal value As String, ByVal width As Integer) As String
        ' Null or whitespace input yields width spaces. Shorter text is right-padded and
        ' longer text is cut: ToLen("abc", 5) gives "abc  ", and ToLen("abcdef", 4) gives
        ' "abcd".
        If String.IsNullOrWhiteSpace(value) Then
            Return Space(width)
        ElseIf value.Length < width Then
            Return value & Space(width - value.Length)
        ElseIf value.Length = width Then
            Return value
        Else
            Return value.Substring(0, width)
        End If
    End Function

    ''' <summary>
    ''' Öffnet eine Datei mit dem zugeordneten Programm: unter Windows über die Shell, sonst mit
    ''' xdg-open.
    ''' </summary>
    Public Sub OpenWithDefaultProgram(ByVal path As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & path & """")
        Else
            Process.Start(path)
        End If
    End Sub

End Module
