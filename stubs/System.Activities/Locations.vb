' Stand-in for System.Activities (see Activity.vb): locations and what refers to them (arguments,
' variables, delegate arguments), and activity delegates.
Imports System.Collections.ObjectModel

Namespace Global.System.Activities

    Public MustInherit Class Location
        Public Property Value As Object
            Get
                Return ValueCore
            End Get
            Set(value As Object)
                ValueCore = value
            End Set
        End Property

        Protected MustOverride Property ValueCore As Object
    End Class

    Public Class Location(Of T)
        Inherits Location

        Private _value As T

        Public Overridable Shadows Property Value As T
            Get
                Return _value
            End Get
            Set(value As T)
                _value = value
            End Set
        End Property

        Protected Overrides Property ValueCore As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = If(value Is Nothing, Nothing, CType(value, T))
            End Set
        End Property
    End Class

    Public MustInherit Class LocationReference
        Public ReadOnly Property Name As String
            Get
                Return NameCore
            End Get
        End Property

        Public ReadOnly Property Type As Type
            Get
                Return TypeCore
            End Get
        End Property

        Protected MustOverride ReadOnly Property NameCore As String

        Protected MustOverride ReadOnly Property TypeCore As Type

        Public Function GetLocation(context As ActivityContext) As Location
            Return context.ExecutionScope.Resolve(Me)
        End Function

        Friend Function CreateLocation() As Location
            Return CType(Activator.CreateInstance(GetType(Location(Of )).MakeGenericType(Type)), Location)
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>
    ''' Only In and Out here; the real ArgumentDirection also has InOut.
    ''' </summary>
    Public Enum ArgumentDirection
        [In]
        Out
    End Enum

    ''' <summary>An argument of an activity built from XAML, as a location its body can see.</summary>
    Public NotInheritable Class RuntimeArgument
        Inherits LocationReference

        Private ReadOnly _name As String
        Private ReadOnly _type As Type

        Public Sub New(name As String, argumentType As Type, direction As ArgumentDirection)
            _name = name
            _type = argumentType
            Me.Direction = direction
        End Sub

        Protected Overrides ReadOnly Property NameCore As String
            Get
                Return _name
            End Get
        End Property

        Protected Overrides ReadOnly Property TypeCore As Type
            Get
                Return _type
            End Get
        End Property

        Public ReadOnly Property Direction As ArgumentDirection
    End Class

    ''' <summary>
    ''' ArgumentType is Friend here and a location comes only from the internal CreateLocation,
    ''' while the real Argument makes ArgumentType public and also has Direction and the Get and Set
    ''' methods that work through an ActivityContext.
    ''' </summary>
    Public MustInherit Class Argument
        Public Property Expression As ActivityWithResult

        Friend MustOverride ReadOnly Property ArgumentType As Type

        ''' <summary>The location this argument has while its activity runs in env.</summary>
        Friend MustOverride Function CreateLocation(env As ExecutionScope) As Location

        Protected Function NewLocation() As Location
            Return CType(Activator.CreateInstance(GetType(Location(Of )).MakeGenericType(ArgumentType)), Location)
        End Function
    End Class

    Public MustInherit Class InArgument
        Inherits Argument
    End Class

    Public MustInherit Class OutArgument
        Inherits Argument
    End Class

    Public Class InArgument(Of T)
        Inherits InArgument

        Friend Overrides ReadOnly Property ArgumentType As Type
            Get
                Return GetType(T)
            End Get
        End Property

        Friend Overrides Function CreateLocation(env As ExecutionScope) As Location
            Dim loc As Location = NewLocation()
            If Expression IsNot Nothing Then loc.Value = Expression.Evaluate(env)
            Return loc
        End Function
    End Class

    Public Class OutArgument(Of T)
        Inherits OutArgument

        Friend Overrides ReadOnly Property ArgumentType As Type
            Get
                Return GetType(T)
            End Get
        End Property

        Friend Overrides Function CreateLocation(env As ExecutionScope) As Location
            If Expression Is Nothing Then Return NewLocation()
            Return Expression.GetReferencedLocation(env)
        End Function
    End Class

    Public MustInherit Class Variable
        Inherits LocationReference

        Private _name As String

        Public Shadows Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        Friend Property DefaultExpression As ActivityWithResult

        Protected Overrides ReadOnly Property NameCore As String
            Get
                Return _name
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Only the parameterless constructor here; the real Variable(Of T) also has constructors
    ''' taking a name, and a name with a default value.
    ''' </summary>
    Public NotInheritable Class Variable(Of T)
        Inherits Variable

        Public Property [Default] As Activity(Of T)
            Get
                Return CType(DefaultExpression, Activity(Of T))
            End Get
            Set(value As Activity(Of T))
                DefaultExpression = value
            End Set
        End Property

        Protected Overrides ReadOnly Property TypeCore As Type
            Get
                Return GetType(T)
            End Get
        End Property
    End Class

    Public MustInherit Class DelegateArgument
        Inherits LocationReference

        Private _name As String

        Public Shadows Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        Protected Overrides ReadOnly Property NameCore As String
            Get
                Return _name
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Only the parameterless constructor here; the real DelegateInArgument(Of T) also has one
    ''' taking a name.
    ''' </summary>
    Public NotInheritable Class DelegateInArgument(Of T)
        Inherits DelegateArgument

        Protected Overrides ReadOnly Property TypeCore As Type
            Get
                Return GetType(T)
            End Get
        End Property
    End Class

    ''' <summary>A handler with arguments, run in the scope it was written in.</summary>
    Public MustInherit Class ActivityDelegate
        Public Property Handler As Activity

        Friend Property DefiningEnvironment As ExecutionScope

        Friend MustOverride Function GetArguments() As DelegateArgument()

        Friend Sub Invoke(values() As Object)
            If Handler Is Nothing Then Return
            Dim scope As New ExecutionScope(DefiningEnvironment)
            Dim args() As DelegateArgument = GetArguments()
            For i As Integer = 0 To args.Length - 1
                If args(i) Is Nothing Then Continue For
                Dim loc As Location = args(i).CreateLocation()
                loc.Value = values(i)
                scope.Add(args(i), loc)
            Next
            Handler.Run(scope)
        End Sub
    End Class

    <System.Windows.Markup.ContentProperty("Handler")>
    Public NotInheritable Class ActivityAction(Of T)
        Inherits ActivityDelegate

        Public Property Argument As DelegateInArgument(Of T)

        Friend Overrides Function GetArguments() As DelegateArgument()
            Return {Argument}
        End Function
    End Class

    <System.Windows.Markup.ContentProperty("Handler")>
    Public NotInheritable Class ActivityAction(Of T1, T2, T3, T4)
        Inherits ActivityDelegate

        Public Property Argument1 As DelegateInArgument(Of T1)
        Public Property Argument2 As DelegateInArgument(Of T2)
        Public Property Argument3 As DelegateInArgument(Of T3)
        Public Property Argument4 As DelegateInArgument(Of T4)

        Friend Overrides Function GetArguments() As DelegateArgument()
            Return {Argument1, Argument2, Argument3, Argument4}
        End Function
    End Class

End Namespace
