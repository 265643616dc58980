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

    ''' <summary>
    ''' Liefert den Ausdrucksbaum eines kompilierten Ausdrucks aus dem Datenkontext der Klasse, der
    ''' dessen __Expr...GetTree enthält.
    ''' </summary>
    Friend Function GetCompiledExpressionTree(ByVal compiledRoot As Type, ByVal expressionId As Integer, ByVal locationReferences As IList(Of System.Activities.LocationReference)) As System.Linq.Expressions.Expression
        For Each contextType As Type In compiledRoot.GetNestedTypes(Reflection.BindingFlags.NonPublic)
            Dim getTree As Reflection.MethodInfo = contextType.GetMethod("__Expr" & expressionId & "GetTree", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
            If getTree IsNot Nothing Then
                Return CType(getTree.Invoke(Activator.CreateInstance(contextType, New Object() {locationReferences}), Nothing), System.Linq.Expressions.Expression)
            End If
        Next
        Return Nothing
    End Function

End Module
