' Stand-in for System.Activities (see Activity.vb): the contract of the classes compiled from a
' workflow's XAML (ICompiledExpressionRoot, CompiledDataContext) and the loader that builds a
' workflow's activity tree from its XAML when the class is created.
Imports System.IO
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Xml.Linq
Imports Microsoft.VisualBasic.Activities

Namespace Global.System.Activities.XamlIntegration

    Public Interface ICompiledExpressionRoot
        Function CanExecuteExpression(expressionText As String, isReference As Boolean, locations As IList(Of LocationReference), ByRef expressionId As Integer) As Boolean
        Function InvokeExpression(expressionId As Integer, locations As IList(Of Location)) As Object
        Function InvokeExpression(expressionId As Integer, locations As IList(Of LocationReference), activityContext As ActivityContext) As Object
        Function GetExpressionTreeForExpression(expressionId As Integer, locationReferences As IList(Of LocationReference)) As Expression
    End Interface

    ''' <summary>
    ''' The base of the generated data contexts: reads and writes the visible locations by index,
    ''' either the locations themselves or their references resolved through an activity context.
    ''' </summary>
    Public MustInherit Class CompiledDataContext
        Private ReadOnly _locations As IList(Of Location)
        Private ReadOnly _locationReferences As IList(Of LocationReference)
        Private ReadOnly _activityContext As ActivityContext

        Protected Sub New(locationReferences As IList(Of LocationReference), activityContext As ActivityContext)
            _locationReferences = locationReferences
            _activityContext = activityContext
        End Sub

        Protected Sub New(locations As IList(Of Location))
            _locations = locations
        End Sub

        Protected Sub New(locationReferences As IList(Of LocationReference))
            _locationReferences = locationReferences
        End Sub

        Private Function LocationAt(index As Integer) As Location
            If _locations IsNot Nothing Then Return _locations(index)
            If _activityContext Is Nothing Then Throw New InvalidOperationException("Dieser Datenkontext dient nur dem Aufbau von Ausdrucksbäumen.")
            Return _locationReferences(index).GetLocation(_activityContext)
        End Function

        Protected Function GetVariableValue(index As Integer) As Object
            Return LocationAt(index).Value
        End Function

        Protected Sub SetVariableValue(index As Integer, value As Object)
            LocationAt(index).Value = value
        End Sub

        Protected Overridable Sub GetValueTypeValues()
        End Sub

        Protected Overridable Sub SetValueTypeValues()
        End Sub

        Public Function GetLocation(Of T)(getMethod As Func(Of T), setMethod As Action(Of T)) As Location(Of T)
            Return New DataContextLocation(Of T)(getMethod, setMethod)
        End Function

        Public Function GetLocation(Of T)(getMethod As Func(Of T), setMethod As Action(Of T), expressionId As Integer, compiledRootActivity As Activity, activityContext As ActivityContext) As Location(Of T)
            Return New DataContextLocation(Of T)(getMethod, setMethod)
        End Function

        ''' <summary>The trees of this runtime are used as they are written.</summary>
        Protected Function RewriteExpressionTree(expression As Expression) As Expression
            Return expression
        End Function

        Public Shared Function GetDataContextActivities(compiledRoot As Activity, forImplementation As Boolean) As Object
            Return compiledRoot
        End Function

        ''' <summary>A fresh set of slots: each evaluation builds its data contexts anew.</summary>
        Public Shared Function GetCompiledDataContextCache(dataContextActivities As Object, activityContext As ActivityContext, compiledRoot As Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As CompiledDataContext()
            Return New CompiledDataContext(compiledDataContextCount - 1) {}
        End Function

        Private NotInheritable Class DataContextLocation(Of T)
            Inherits Location(Of T)

            Private ReadOnly _get As Func(Of T)
            Private ReadOnly _set As Action(Of T)

            Public Sub New(getMethod As Func(Of T), setMethod As Action(Of T))
                _get = getMethod
                _set = setMethod
            End Sub

            Public Overrides Property Value As T
                Get
                    Return _get()
                End Get
                Set(value As T)
                    _set(value)
                End Set
            End Property
        End Class
    End Class

    Public NotInheritable Class ActivityXamlServices
        Private Sub New()
        End Sub

        ''' <summary>Builds the body and the arguments of root from its XAML.</summary>
        Public Shared Sub InitializeComponent(root As Activity, xaml As Stream)
            Dim loader As New XamlActivityLoader(root)
            loader.Load(XDocument.Load(xaml).Root)
        End Sub
    End Class

End Namespace
