Imports System.Activities

Partial Public Class WriteLineToLog
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot

    ''' <summary>
    ''' Holds this activity once the first InvokeExpression call has run; it starts out as Nothing.
    ''' </summary>
    Private rootActivity As System.Activities.Activity

    ''' <summary>
    ''' Input bound by the workflow; compiled expressions see its value as the String location named
    ''' FilePath, which Validate expects just before Text at the end of the location list.
    ''' </summary>
    Public Property FilePath As InArgument(Of String)

    ''' <summary>
    ''' Input bound by the workflow; compiled expressions see it as the String location named Text,
    ''' the last one in the list that Validate checks.
    ''' </summary>
    Public Property Text As InArgument(Of String)

    ''' <summary>
    ''' Set on the first InitializeComponent call so the embedded XAML is applied only once,
    ''' although both the constructor and EndInit call InitializeComponent.
    ''' </summary>
    Private _contentLoaded As Boolean

    ''' <summary>
    ''' Makes EndInit act only on its first call; later calls return at once.
    ''' </summary>
    Private _isInitialized As Boolean

    Public Sub New()
        MyBase.New
        ' Loads the activity's body from the XAML resource, so a later EndInit finds
        ' _contentLoaded set and loads nothing again.
        Me.InitializeComponent
    End Sub

    ''' <summary>
    ''' Builds the activity from WriteLineToLog.xaml, which is embedded in the assembly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XamlBuildTask", "4.0.0.0")>  _
    Public Sub InitializeComponent()
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = true
        Using initializeXaml As System.IO.Stream = GetType(WriteLineToLog).Assembly.GetManifestResourceStream("DBMigration.WriteLineToLog.xaml")
            System.Activities.XamlIntegration.ActivityXamlServices.InitializeComponent(Me, initializeXaml)
        End Using
    End Sub

    ''' <summary>
    ''' Does nothing; all loading happens in the constructor or in EndInit.
    ''' </summary>
    Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        If _isInitialized Then
            Return
        End If
        _isInitialized = true
        ' When the object came through the constructor this returns at once, because
        ' _contentLoaded is already True.
        Me.InitializeComponent
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function CanExecuteExpression(expressionText As String, isReference As Boolean, locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByRef expressionId As Integer) As Boolean Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.CanExecuteExpression
        ' Only value (non-reference) expressions are matched. Each match also needs the location
        ' list to end in the String locations FilePath and Text, as the typed context's Validate
        ' checks. The first branch whose text and check both succeed sets the id that
        ' InvokeExpression later dispatches on.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Text")  _
                    AndAlso WriteLineToLog_TypedDataContext1_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 0
            Return true
        End If
        ' A match here does not depend on any location's value, but the same location check must
        ' still pass.
        If ((isReference = false)  _
                    AndAlso (expressionText = "LogFileWriter.Instance")  _
                    AndAlso WriteLineToLog_TypedDataContext1_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 1
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "FilePath")  _
                    AndAlso WriteLineToLog_TypedDataContext1_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 2
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Text")  _
                    AndAlso WriteLineToLog_TypedDataContext1_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 3
            Return true
        End If
        ' Unmatched text, any reference expression, or a location list that fails validation ends
        ' here with id -1 and False.
        expressionId = -1
        Return false
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function InvokeExpression(ByVal expressionId As Integer, ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location)) As Object Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        If (Me.rootActivity Is Nothing) Then
            Me.rootActivity = Me
        End If
        ' Each id gets a fresh typed context over the given locations, with its offset computed
        ' from the shared expected count that Validate stored (2). For example, five locations
        ' give offset 3, so FilePath is read from index 3 and Text from index 4. Validate must
        ' have run first, as CanExecuteExpression does, since until then that count is 0. Ids 0
        ' and 3 read Text, id 1 reads LogFileWriter.Instance and id 2 reads FilePath.
        If (expressionId = 0) Then
            Dim context As WriteLineToLog_TypedDataContext1_ForReadOnly = New WriteLineToLog_TypedDataContext1_ForReadOnly(locations, true)
            Return context.ValueType___Expr0Get
        ElseIf (expressionId = 1) Then
            Dim context As WriteLineToLog_TypedDataContext1_ForReadOnly = New WriteLineToLog_TypedDataContext1_ForReadOnly(locations, true)
            Return context.ValueType___Expr1Get
        ElseIf (expressionId = 2) Then
            Dim context As WriteLineToLog_TypedDataContext1_ForReadOnly = New WriteLineToLog_TypedDataContext1_ForReadOnly(locations, true)
            Return context.ValueType___Expr2Get
        ElseIf (expressionId = 3) Then
            Dim context As WriteLineToLog_TypedDataContext1_ForReadOnly = New WriteLineToLog_TypedDataContext1_ForReadOnly(locations, true)
            Return context.ValueType___Expr3Get
        End If
        ' An id outside 0 to 3 gives Nothing rather than an error.
        Return Nothing
    End Function

    ''' <summary>
    ''' Resolves the references through the activity context and evaluates with the locations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function InvokeExpression(ByVal expressionId As Integer, ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext) As Object Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        ' Turns each LocationReference into its Location for the given context, keeping the order,
        ' and hands the list to the Location overload, so both overloads share one dispatch.
        Return Me.InvokeExpression(expressionId, locations.Select(Function(reference) reference.GetLocation(activityContext)).ToList())
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function GetExpressionTreeForExpression(ByVal expressionId As Integer, ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference)) As System.Linq.Expressions.Expression Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.GetExpressionTreeForExpression
        ' Delegates to Utilities.GetCompiledExpressionTree with this activity's type and the id;
        ' the tree is not built in this class.
        Return Utilities.GetCompiledExpressionTree(GetType(WriteLineToLog), expressionId, locationReferences)
    End Function

    ''' <summary>
    ''' Context for the outermost scope, which declares no locations. Its Validate stores an
    ''' expected count of 0 and accepts any list, and the derived context below stacks FilePath and
    ''' Text on top of it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class WriteLineToLog_TypedDataContext0_ForReadOnly
        Inherits System.Activities.XamlIntegration.CompiledDataContext

        ''' <summary>
        ''' Index of the first location this level reads; the derived class keeps it equal to its
        ''' own offset through SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Shared by every instance of this class and written only by Validate; the derived class
        ''' has its own field of the same name for its level's count.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            ' The offset is the number of locations beyond the ones this level expects, so this
            ' level's locations are taken from the end of the list. The derived class passes False
            ' here and sets the offset itself.
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Builds the context from references alone, with no offset computed.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            ' Passes straight through to CompiledDataContext.GetCompiledDataContextCache.
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub

        ''' <summary>
        ''' With the count check on, it only rejects a negative count, which a list never has, so
        ''' every call returns True after storing an expected count of 0.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 0)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 0)
            End If
            expectedLocationsCount = 0
            Return true
        End Function
    End Class

    ''' <summary>
    ''' Context for the activity's own scope. It reads the arguments FilePath and Text by position
    ''' from the end of the location list. It also carries the four expression bodies, each in a
    ''' form that returns the value and a form that builds an expression tree.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class WriteLineToLog_TypedDataContext1_ForReadOnly
        Inherits WriteLineToLog_TypedDataContext0_ForReadOnly

        ''' <summary>
        ''' Shadows the base field; this class's SetLocationsOffset keeps the two equal.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' This level's expected location count, set to 2 by this class's Validate and kept apart
        ''' from the base class's shared count of 0.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        Protected ReadOnly Property FilePath() As String
            Get
                ' FilePath is the first of this level's two locations, so it sits at the offset
                ' itself. The cast relies on a String value, which Validate has checked by type.
                Return CType(Me.GetVariableValue((0 + Me.locationsOffset)),String)
            End Get
        End Property

        Protected ReadOnly Property Text() As String
            Get
                ' Text is the second location, one past FilePath.
                Return CType(Me.GetVariableValue((1 + Me.locationsOffset)),String)
            End Get
        End Property

        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            ' False stops the base constructor from computing an offset with its own expected
            ' count of 0. The offset computed here from this level's count is then pushed down to
            ' the base.
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            ' Same as the reference overload, for locations already resolved, as InvokeExpression
            ' passes them.
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            ' Writes the offset to the base field too, so reads through either level index the
            ' same part of the list.
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        Friend Function __Expr0GetTree() As System.Linq.Expressions.Expression
            ' Builds the tree for the Text read and passes it through the base class's
            ' RewriteExpressionTree; ids 0 and 3 build the same lambda.
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Text
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr0Get() As String
            Return Me.Text
        End Function

        Public Function ValueType___Expr0Get() As String
            ' Calls the base class's GetValueTypeValues before reading the value; each of the four
            ' ValueType getters does the same.
            Me.GetValueTypeValues
            Return Me.__Expr0Get
        End Function

        Friend Function __Expr1GetTree() As System.Linq.Expressions.Expression
            ' Reads no location: the tree and the getter both return LogFileWriter.Instance as it
            ' stands at call time.
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of LogFileWriter)) = Function() LogFileWriter.Instance
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr1Get() As LogFileWriter
            Return LogFileWriter.Instance
        End Function

        Public Function ValueType___Expr1Get() As LogFileWriter
            Me.GetValueTypeValues
            Return Me.__Expr1Get
        End Function

        Friend Function __Expr2GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.FilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr2Get() As String
            Return Me.FilePath
        End Function

        Public Function ValueType___Expr2Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr2Get
        End Function

        Friend Function __Expr3GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Text
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr3Get() As String
            Return Me.Text
        End Function

        Public Function ValueType___Expr3Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr3Get
        End Function

        ''' <summary>
        ''' Checks that the list ends in exactly the arguments this level reads, then hands on to
        ''' the base level's check.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' Fewer than two references, for example one, fails before any index is read, so the
            ' lookups below stay in range.
            If (validateLocationCount AndAlso (locationReferences.Count < 2)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                ' The last two references belong to this level: with 5 references the offset is 3,
                ' so index 3 must be FilePath and index 4 must be Text. With the count check off,
                ' the caller's offset is used unchanged.
                offset = (locationReferences.Count - 2)
            End If
            ' Stored before the name checks, so it is 2 even when the checks below fail; the
            ' constructors read it to compute the offset.
            expectedLocationsCount = 2
            ' Both the name and the exact type String must match; a location named FilePath of
            ' another type fails.
            If ((locationReferences((offset + 0)).Name <> "FilePath")  _
                        OrElse (Not (locationReferences((offset + 0)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 1)).Name <> "Text")  _
                        OrElse (Not (locationReferences((offset + 1)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            ' The base level expects no locations, so its check runs with the count check off and
            ' this level's offset, and it returns True.
            Return WriteLineToLog_TypedDataContext0_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class
End Class
