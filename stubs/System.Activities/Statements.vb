' Stand-in for System.Activities (see Activity.vb): the statements the workflows use.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Markup
Imports System.Activities.XamlIntegration

Namespace Global.System.Activities.Statements

    <ContentProperty("Activities")>
    Public NotInheritable Class Sequence
        Inherits Activity

        Public ReadOnly Property Activities As New Collection(Of Activity)

        Public ReadOnly Property Variables As New Collection(Of Variable)

        ''' <summary>Runs the activities in a new scope; each variable's default sees the scope's variables.</summary>
        Friend Overrides Sub Run(env As ExecutionScope)
            Dim scope As New ExecutionScope(env)
            For Each v As Variable In Variables
                scope.Add(v, v.CreateLocation())
            Next
            For Each v As Variable In Variables
                If v.DefaultExpression IsNot Nothing Then scope.Resolve(v).Value = v.DefaultExpression.Evaluate(scope)
            Next
            For Each a As Activity In Activities
                a.Run(scope)
            Next
        End Sub
    End Class

    Public NotInheritable Class Assign(Of T)
        Inherits Activity

        Public Property [To] As OutArgument(Of T)

        Public Property Value As InArgument(Of T)

        Friend Overrides Sub Run(env As ExecutionScope)
            Dim newValue As Object = Value.CreateLocation(env).Value
            [To].CreateLocation(env).Value = newValue
        End Sub
    End Class

    Public NotInheritable Class [If]
        Inherits Activity

        Public Property Condition As InArgument(Of Boolean)

        Public Property [Then] As Activity

        Public Property [Else] As Activity

        Friend Overrides Sub Run(env As ExecutionScope)
            If CBool(Condition.CreateLocation(env).Value) Then
                [Then]?.Run(env)
            Else
                [Else]?.Run(env)
            End If
        End Sub
    End Class

    <ContentProperty("Body")>
    Public NotInheritable Class ForEach(Of T)
        Inherits Activity

        Public Property Values As InArgument(Of IEnumerable(Of T))

        Public Property Body As ActivityAction(Of T)

        Friend Overrides Sub Run(env As ExecutionScope)
            Dim items As IEnumerable(Of T) = CType(Values.CreateLocation(env).Value, IEnumerable(Of T))
            If Body Is Nothing Then Return
            Body.DefiningEnvironment = env
            For Each item As T In items
                Body.Invoke({item})
            Next
        End Sub
    End Class

    ''' <summary>
    ''' No Finally here; the real TryCatch also has a Finally activity that runs after the try and
    ''' any catch.
    ''' </summary>
    Public NotInheritable Class TryCatch
        Inherits Activity

        Public Property [Try] As Activity

        Public ReadOnly Property Catches As New Collection(Of [Catch])

        Friend Overrides Sub Run(env As ExecutionScope)
            Try
                [Try]?.Run(env)
            Catch ex As Exception When Not TypeOf ex Is WorkflowTerminatedException AndAlso Catches.Any(Function(c) c.ExceptionType.IsInstanceOfType(ex))
                Dim handler As [Catch] = Catches.First(Function(c) c.ExceptionType.IsInstanceOfType(ex))
                handler.Handle(ex, env)
            End Try
        End Sub
    End Class

    Public MustInherit Class [Catch]
        Friend MustOverride ReadOnly Property ExceptionType As Type

        Friend MustOverride Sub Handle(ex As Exception, env As ExecutionScope)
    End Class

    <ContentProperty("Action")>
    Public NotInheritable Class [Catch](Of TException As Exception)
        Inherits [Catch]

        Public Property Action As ActivityAction(Of TException)

        Friend Overrides ReadOnly Property ExceptionType As Type
            Get
                Return GetType(TException)
            End Get
        End Property

        Friend Overrides Sub Handle(ex As Exception, env As ExecutionScope)
            If Action Is Nothing Then Return
            Action.DefiningEnvironment = env
            Action.Invoke({ex})
        End Sub
    End Class

    Public NotInheritable Class [Throw]
        Inherits Activity

        Public Property Exception As InArgument(Of Exception)

        Friend Overrides Sub Run(env As ExecutionScope)
            ExceptionDispatchInfo.Capture(CType(Exception.CreateLocation(env).Value, Exception)).Throw()
        End Sub
    End Class

    ''' <summary>Runs the case whose key equals Expression.</summary>
    <ContentProperty("Cases")>
    Public NotInheritable Class Switch(Of T)
        Inherits Activity

        Public Property Expression As InArgument(Of T)

        Public ReadOnly Property Cases As IDictionary(Of T, Activity) = New Dictionary(Of T, Activity)

        ''' <summary>
        ''' No Default here, so nothing runs when no case matches; the real Switch(Of T) also has a
        ''' Default activity for that case.
        ''' </summary>
        Friend Overrides Sub Run(env As ExecutionScope)
            Dim key As T = CType(Expression.CreateLocation(env).Value, T)
            Dim selected As Activity = Nothing
            If key IsNot Nothing AndAlso Cases.TryGetValue(key, selected) Then selected?.Run(env)
        End Sub
    End Class

    ''' <summary>Ends the whole workflow: WorkflowInvoker.Invoke throws, no TryCatch of the workflow catches it.</summary>
    Public NotInheritable Class TerminateWorkflow
        Inherits Activity

        ''' <summary>
        ''' Only Reason here; the real TerminateWorkflow also takes an Exception argument.
        ''' </summary>
        Public Property Reason As InArgument(Of String)

        Friend Overrides Sub Run(env As ExecutionScope)
            Throw New WorkflowTerminatedException(If(Reason Is Nothing, Nothing, CStr(Reason.CreateLocation(env).Value)))
        End Sub
    End Class

    ''' <summary>Calls a method of TargetObject with Parameters.</summary>
    <ContentProperty("Parameters")>
    Public NotInheritable Class InvokeMethod
        Inherits Activity

        Public Property TargetObject As InArgument

        Public Property MethodName As String

        Public ReadOnly Property Parameters As New Collection(Of Argument)

        Public Property Result As OutArgument

        ''' <summary>
        ''' Only public instance methods of TargetObject are found here; the real InvokeMethod can
        ''' also call static methods through TargetType, generic methods through
        ''' GenericTypeArguments, and run the call asynchronously.
        ''' </summary>
        Friend Overrides Sub Run(env As ExecutionScope)
            Dim target As Object = TargetObject?.CreateLocation(env).Value
            Dim locations As List(Of Location) = Parameters.Select(Function(p) p.CreateLocation(env)).ToList()
            Dim type As Type = target.GetType()
            Dim method As MethodInfo = type.GetMethod(MethodName, BindingFlags.Public Or BindingFlags.Instance, Nothing, Parameters.Select(Function(p) If(TypeOf p Is OutArgument, p.ArgumentType.MakeByRefType(), p.ArgumentType)).ToArray(), Nothing)
            If method Is Nothing Then Throw New MissingMethodException(type.FullName, MethodName)
            Dim values() As Object = locations.Select(Function(l) l.Value).ToArray()
            Dim res As Object
            Try
                res = method.Invoke(target, values)
            Catch ex As TargetInvocationException
                ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                Throw
            End Try
            For i As Integer = 0 To values.Length - 1
                If TypeOf Parameters(i) Is OutArgument Then locations(i).Value = values(i)
            Next
            If Result IsNot Nothing Then Result.CreateLocation(env).Value = res
        End Sub
    End Class

    Public NotInheritable Class WriteLine
        Inherits Activity

        Public Property Text As InArgument(Of String)

        Public Property TextWriter As InArgument(Of TextWriter)

        Friend Overrides Sub Run(env As ExecutionScope)
            Dim writer As TextWriter = If(TextWriter Is Nothing, Nothing, CType(TextWriter.CreateLocation(env).Value, TextWriter))
            Dim line As String = If(Text Is Nothing, "", CStr(Text.CreateLocation(env).Value))
            If writer Is Nothing Then Console.WriteLine(line) Else writer.WriteLine(line)
        End Sub
    End Class

    Public NotInheritable Class InvokeAction(Of T)
        Inherits Activity
        Implements IDelegateReference

        Private _source As Func(Of ActivityDelegate)

        Public Property Action As ActivityAction(Of T)

        Public Property Argument As InArgument(Of T)

        Private Sub SetDelegateReference(source As Func(Of ActivityDelegate)) Implements IDelegateReference.SetDelegateReference
            _source = source
        End Sub

        Friend Overrides Sub Run(env As ExecutionScope)
            Dim target As ActivityDelegate = If(_source IsNot Nothing, _source(), Action)
            Dim value As Object = If(Argument Is Nothing, Nothing, Argument.CreateLocation(env).Value)
            target?.Invoke({value})
        End Sub
    End Class

    Public NotInheritable Class InvokeAction(Of T1, T2, T3, T4)
        Inherits Activity
        Implements IDelegateReference

        Private _source As Func(Of ActivityDelegate)

        Public Property Action As ActivityAction(Of T1, T2, T3, T4)

        Public Property Argument1 As InArgument(Of T1)
        Public Property Argument2 As InArgument(Of T2)
        Public Property Argument3 As InArgument(Of T3)
        Public Property Argument4 As InArgument(Of T4)

        Private Sub SetDelegateReference(source As Func(Of ActivityDelegate)) Implements IDelegateReference.SetDelegateReference
            _source = source
        End Sub

        Friend Overrides Sub Run(env As ExecutionScope)
            Dim target As ActivityDelegate = If(_source IsNot Nothing, _source(), Action)
            Dim values() As Object = New Argument() {Argument1, Argument2, Argument3, Argument4}.Select(Function(a) If(a Is Nothing, Nothing, a.CreateLocation(env).Value)).ToArray()
            target?.Invoke(values)
        End Sub
    End Class

End Namespace
