' Stand-in for System.Activities (see Activity.vb): the expression activities. A Visual Basic
' expression is evaluated only through the compiled root that owns it (the class generated from
' its XAML): CanExecuteExpression finds the id for its text and the visible locations, then
' InvokeExpression runs it. A text that no compiled root accepts is an error naming the text.
Imports System.Activities.XamlIntegration

Namespace Global.System.Activities.Expressions

    Public NotInheritable Class Literal(Of T)
        Inherits Activity(Of T)

        Public Sub New(value As T)
            Me.Value = value
        End Sub

        Public Property Value As T

        Friend Overrides Function Evaluate(env As ExecutionScope) As Object
            Return Value
        End Function
    End Class

    Friend Module CompiledExpressions

        ''' <summary>
        ''' An expression runs here only through the compiled root that owns it, and a missing root
        ''' or a text the root rejects throws InvalidOperationException; the real VisualBasicValue
        ''' and VisualBasicReference can also compile their text at run time without a compiled
        ''' root.
        ''' </summary>
        Friend Function Invoke(root As ICompiledExpressionRoot, text As String, isReference As Boolean, env As ExecutionScope) As Object
            Dim refs As List(Of LocationReference) = env.VisibleReferences()
            Dim id As Integer = -1
            If root Is Nothing OrElse Not root.CanExecuteExpression(text, isReference, refs, id) Then
                Throw New InvalidOperationException($"Für den Ausdruck ""{text}"" gibt es in seinem Bereich ({String.Join(", ", refs.Select(Function(r) r.Name & ":" & r.Type.Name))}) keine kompilierte Form.")
            End If
            Return root.InvokeExpression(id, refs, New ActivityContext(env))
        End Function
    End Module

End Namespace

Namespace Global.Microsoft.VisualBasic.Activities

    Public NotInheritable Class VisualBasicValue(Of TResult)
        Inherits Global.System.Activities.Activity(Of TResult)

        Public Sub New(expressionText As String)
            Me.ExpressionText = expressionText
        End Sub

        Public Property ExpressionText As String

        Friend Property CompiledRoot As ICompiledExpressionRoot

        Friend Overrides Function Evaluate(env As Global.System.Activities.ExecutionScope) As Object
            Return Global.System.Activities.Expressions.CompiledExpressions.Invoke(CompiledRoot, ExpressionText, False, env)
        End Function

        Public Overrides Function ToString() As String
            Return ExpressionText
        End Function
    End Class

    Public NotInheritable Class VisualBasicReference(Of TResult)
        Inherits Global.System.Activities.Activity(Of Global.System.Activities.Location(Of TResult))

        Public Sub New(expressionText As String)
            Me.ExpressionText = expressionText
        End Sub

        Public Property ExpressionText As String

        Friend Property CompiledRoot As ICompiledExpressionRoot

        Friend Overrides Function Evaluate(env As Global.System.Activities.ExecutionScope) As Object
            Return GetReferencedLocation(env)
        End Function

        Friend Overrides Function GetReferencedLocation(env As Global.System.Activities.ExecutionScope) As Global.System.Activities.Location
            Return CType(Global.System.Activities.Expressions.CompiledExpressions.Invoke(CompiledRoot, ExpressionText, True, env), Global.System.Activities.Location)
        End Function

        Public Overrides Function ToString() As String
            Return ExpressionText
        End Function
    End Class

End Namespace
