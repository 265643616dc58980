' Stand-in for System.Activities (Windows Workflow Foundation 4), which Mono doesn't have and no
' registry serves: the activity model, arguments, variables, locations and delegates that the
' workflows use, run by a small synchronous interpreter (ExecutionScope below).
Imports System.Reflection

Namespace Global.System.Activities

    Public MustInherit Class Activity
        Public Property DisplayName As String

        ''' <summary>The body of an activity built from its XAML; Nothing for code activities.</summary>
        Protected Overridable Property Implementation As Func(Of Activity)

        ''' <summary>The arguments of an activity built from its XAML, in the order its x:Members declare.</summary>
        Friend Property DeclaredArguments As List(Of RuntimeArgument)

        Friend Function GetImplementation() As Func(Of Activity)
            Return Implementation
        End Function

        Friend Sub SetImplementation(body As Func(Of Activity))
            Implementation = body
        End Sub

        ''' <summary>Runs the activity in the environment of the activity that holds it.</summary>
        Friend Overridable Sub Run(env As ExecutionScope)
            If Implementation Is Nothing Then Return
            Dim context As ActivityContext = BindArguments(env)
            Dim scope As New ExecutionScope(Nothing)
            For Each arg As RuntimeArgument In If(DeclaredArguments, New List(Of RuntimeArgument))
                Dim prop As PropertyInfo = Me.GetType().GetProperty(arg.Name)
                Dim bound As Argument = TryCast(prop?.GetValue(Me), Argument)
                scope.Add(arg, If(bound IsNot Nothing, context.GetLocation(bound), arg.CreateLocation()))
            Next
            Implementation.Invoke().Run(scope)
        End Sub

        ''' <summary>
        ''' Gives each argument of this activity its location: an in-argument's value evaluated in
        ''' env, an out-argument's target. Delegates remember env as the scope they were written in.
        ''' </summary>
        Friend Function BindArguments(env As ExecutionScope) As CodeActivityContext
            Dim context As New CodeActivityContext(env)
            For Each prop As PropertyInfo In Me.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
                If prop.GetIndexParameters().Length > 0 Then Continue For
                If GetType(Argument).IsAssignableFrom(prop.PropertyType) Then
                    Dim arg As Argument = CType(prop.GetValue(Me), Argument)
                    If arg IsNot Nothing Then context.Bind(arg, arg.CreateLocation(env))
                ElseIf GetType(ActivityDelegate).IsAssignableFrom(prop.PropertyType) Then
                    Dim del As ActivityDelegate = CType(prop.GetValue(Me), ActivityDelegate)
                    If del IsNot Nothing Then del.DefiningEnvironment = env
                End If
            Next
            Return context
        End Function

        Public Overrides Function ToString() As String
            Return If(DisplayName, Me.GetType().Name)
        End Function
    End Class

    Public MustInherit Class ActivityWithResult
        Inherits Activity

        ''' <summary>Runs the activity as an expression and returns its result.</summary>
        Friend Overridable Function Evaluate(env As ExecutionScope) As Object
            Return ExecuteForResult(BindArguments(env))
        End Function

        Friend Overridable Function ExecuteForResult(context As CodeActivityContext) As Object
            Throw New NotSupportedException()
        End Function

        ''' <summary>The location an expression refers to; only references have one.</summary>
        Friend Overridable Function GetReferencedLocation(env As ExecutionScope) As Location
            Throw New InvalidOperationException($"Der Ausdruck ""{Me}"" ist kein Verweis auf einen Wert.")
        End Function
    End Class

    Public MustInherit Class Activity(Of TResult)
        Inherits ActivityWithResult

        Public Property Result As OutArgument(Of TResult)

        Friend Overrides Sub Run(env As ExecutionScope)
            Dim context As CodeActivityContext = BindArguments(env)
            Dim value As Object = ExecuteForResult(context)
            If Result IsNot Nothing Then context.GetLocation(Result).Value = value
        End Sub
    End Class

    Public MustInherit Class CodeActivity
        Inherits Activity

        Protected MustOverride Sub Execute(context As CodeActivityContext)

        Friend Overrides Sub Run(env As ExecutionScope)
            Execute(BindArguments(env))
        End Sub
    End Class

    Public MustInherit Class CodeActivity(Of TResult)
        Inherits Activity(Of TResult)

        Protected MustOverride Function Execute(context As CodeActivityContext) As TResult

        Friend Overrides Function ExecuteForResult(context As CodeActivityContext) As Object
            Return Execute(context)
        End Function
    End Class

    <AttributeUsage(AttributeTargets.Property)>
    Public NotInheritable Class RequiredArgumentAttribute
        Inherits Attribute
    End Class

    Public Class ActivityContext
        Private ReadOnly _arguments As New Dictionary(Of Argument, Location)

        Friend Sub New(env As ExecutionScope)
            ExecutionScope = env
        End Sub

        Friend ReadOnly Property ExecutionScope As ExecutionScope

        Friend Sub Bind(arg As Argument, loc As Location)
            _arguments(arg) = loc
        End Sub

        Friend Function GetLocation(arg As Argument) As Location
            Dim loc As Location = Nothing
            If arg Is Nothing OrElse Not _arguments.TryGetValue(arg, loc) Then Return Nothing
            Return loc
        End Function

        Public Function GetValue(Of T)(argument As InArgument(Of T)) As T
            Dim loc As Location = GetLocation(argument)
            If loc Is Nothing Then Return Nothing
            Return CType(loc.Value, T)
        End Function

        Public Sub SetValue(Of T)(argument As OutArgument(Of T), value As T)
            Dim loc As Location = GetLocation(argument)
            If loc IsNot Nothing Then loc.Value = value
        End Sub
    End Class

    Public NotInheritable Class CodeActivityContext
        Inherits ActivityContext

        Friend Sub New(env As ExecutionScope)
            MyBase.New(env)
        End Sub
    End Class

    ''' <summary>
    ''' A scope of the running workflow: its variables, delegate arguments or a root's arguments,
    ''' and the scope it lies in. An activity with a XAML body starts a new chain of scopes.
    ''' </summary>
    Friend NotInheritable Class ExecutionScope
        Private ReadOnly _parent As ExecutionScope
        Private ReadOnly _references As New List(Of LocationReference)
        Private ReadOnly _locations As New Dictionary(Of LocationReference, Location)

        Friend Sub New(parent As ExecutionScope)
            _parent = parent
        End Sub

        Friend Sub Add(reference As LocationReference, location As Location)
            _references.Add(reference)
            _locations(reference) = location
        End Sub

        ''' <summary>Every visible location reference, the outermost scope's first, each in declaration order.</summary>
        Friend Function VisibleReferences() As List(Of LocationReference)
            Dim res As List(Of LocationReference) = If(_parent Is Nothing, New List(Of LocationReference), _parent.VisibleReferences())
            res.AddRange(_references)
            Return res
        End Function

        Friend Function Resolve(reference As LocationReference) As Location
            Dim loc As Location = Nothing
            If _locations.TryGetValue(reference, loc) Then Return loc
            If _parent Is Nothing Then Throw New InvalidOperationException($"""{reference.Name}"" ist in diesem Bereich nicht sichtbar.")
            Return _parent.Resolve(reference)
        End Function
    End Class

    Public Class WorkflowTerminatedException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public NotInheritable Class WorkflowInvoker
        Private Sub New()
        End Sub

        ''' <summary>Runs the workflow with the inputs named by its arguments and returns its outputs.</summary>
        Public Shared Function Invoke(workflow As Activity, inputs As IDictionary(Of String, Object)) As IDictionary(Of String, Object)
            Dim args As List(Of RuntimeArgument) = If(workflow.DeclaredArguments, New List(Of RuntimeArgument))
            For Each name As String In inputs.Keys
                If Not args.Any(Function(a) a.Name = name AndAlso a.Direction <> ArgumentDirection.Out) Then
                    Throw New ArgumentException($"Der Workflow {workflow} hat kein Eingabeargument ""{name}"".", NameOf(inputs))
                End If
            Next
            Dim scope As New ExecutionScope(Nothing)
            For Each arg As RuntimeArgument In args
                Dim loc As Location = arg.CreateLocation()
                If inputs.ContainsKey(arg.Name) Then loc.Value = inputs(arg.Name)
                scope.Add(arg, loc)
            Next
            If workflow.GetImplementation() IsNot Nothing Then
                workflow.GetImplementation().Invoke().Run(scope)
            Else
                workflow.Run(scope)
            End If
            Dim outputs As New Dictionary(Of String, Object)
            For Each arg As RuntimeArgument In args.Where(Function(a) a.Direction <> ArgumentDirection.In)
                outputs(arg.Name) = scope.Resolve(arg).Value
            Next
            Return outputs
        End Function
    End Class

End Namespace
