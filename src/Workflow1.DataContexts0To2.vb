' Provides the typed data contexts through which the workflow's compiled VB expressions read and
' write its variables by position in the list of visible locations. Each level of the inheritance
' chain owns a fixed block of indices, and every index is taken relative to one shared offset. The
' most derived constructor computes that offset and SetLocationsOffset pushes it down to every
' base level. Validate walks the chain from the most derived level to the base and checks the name
' and type at each index; it also records the per-class expected count that the constructors later
' read. Integer, Date and TimeSpan variables are copied into fields around each expression call
' rather than read through properties.
Imports System.Activities
Imports System.Activities.Expressions
Imports System.Linq.Expressions
Imports System.Activities.Validation
Imports System.Activities.XamlIntegration
Imports System.Activities.Statements
Imports System.Activities.Runtime
Imports Entity.DBShema

Partial Public Class Workflow1
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot

    Partial Private Class Workflow1_TypedDataContext0_ForReadOnly
        Inherits System.Activities.XamlIntegration.CompiledDataContext

        ''' <summary>
        ''' Index of this level's first location in the visible list; it stays 0 unless
        ''' SetLocationsOffset is called.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Written only by Validate, and always with 0 at this level, because this base level owns
        ''' no locations.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Forwards the compiled root to the framework's static lookup so that derived contexts and
        ''' the workflow class can reach it through this nested type.
        ''' </summary>
        Friend Shared Function GetDataContextActivitiesHelper(ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean) As Object
            Return System.Activities.XamlIntegration.CompiledDataContext.GetDataContextActivities(compiledRoot, forImplementation)
        End Function

        ''' <summary>
        ''' Thin wrapper over the framework cache call; derived levels shadow it with identical
        ''' bodies, so the class name used at the call site does not change the result.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Ends the offset chain: derived levels store their own copy and then call this method, so
        ''' every level holds the same value.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub

        ''' <summary>
        ''' Ends the validation chain that the derived levels start. Those levels call it with
        ''' validateLocationCount False, so the offset they pass is not used here.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' A list count cannot be negative, so this test never rejects a list and this level
            ' accepts every input.
            If (validateLocationCount AndAlso (locationReferences.Count < 0)) Then
                Return False
            End If
            ' Zero expected locations means a context of this type that computes its own offset
            ' gets the full list count as its offset.
            expectedLocationsCount = 0
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Holds the Params location at relative index 0 and adds the offset handling to a base level
    ''' whose code is defined elsewhere.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext1
        Inherits Workflow1_TypedDataContext0

        ''' <summary>
        ''' This level's own copy of the offset, separate from the base's private field.
        ''' SetLocationsOffset keeps the two copies equal.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 1 by Validate. It is a Shared field per class, so it is one value for all
        ''' instances and workflow runs.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Builds the context over location references from an activity context; the Boolean
        ''' argument selects whether this level computes the offset itself.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            ' Passing False stops the base from computing an offset from its own smaller expected
            ' count; this level computes the offset once and pushes it down.
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                ' Uses the static count left by the last Validate call. Example: 1 visible
                ' location minus 1 expected gives offset 0, and 3 gives offset 2, because this
                ' scope's locations are the last ones in the list. If Validate has not run, the
                ' count is 0 and the offset points past the end.
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Same offset rule as the reference-based constructor, applied to a list of live Location
        ''' objects.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Does not set the offset, so it stays 0 and Params is read from index 0 of the list.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Reads and writes the location at offset + 0 directly on each access, with no cached
        ''' copy. The CType cast fails if that location holds a value of another type.
        ''' </summary>
        Protected Property Params() As Parameters
            Get
                Return CType(Me.GetVariableValue((0 + Me.locationsOffset)),Parameters)
            End Get
            Set(ByVal value As Parameters)
                Me.SetVariableValue((0 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base wrapper with the same body, so calls made through this class name
        ''' resolve here.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset locally and then forwards it. A level that skipped the forward would
        ''' leave its base reading at offset 0, which is the wrong slot whenever the list holds more
        ''' locations than this level expects.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Checks that the single expected location is Params of type Parameters. When
        ''' validateLocationCount is True, the offset argument is ignored and recomputed from the
        ''' list count.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 1)) Then
                Return false
            End If
            ' Places Params at the end of the list. Example: 4 references give offset 3, so index
            ' 3 must be Params.
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 1)
            End If
            ' Written before the name check, so the count is recorded even when validation then
            ' returns False.
            expectedLocationsCount = 1
            ' The name comparison is exact and case-sensitive, and the type must be exactly
            ' Parameters. A subclass type fails the Is test.
            If ((locationReferences((offset + 0)).Name <> "Params")  _
                        OrElse (Not (locationReferences((offset + 0)).Type Is GetType(Parameters)) = true)) Then
                Return false
            End If
            ' Continues the chain with the same offset and no count check, so the base validates
            ' relative to this level's position.
            Return Workflow1_TypedDataContext0.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only counterpart of the Params level. It has the same index layout and offset rules,
    ''' and its property has no setter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext1_ForReadOnly
        Inherits Workflow1_TypedDataContext0_ForReadOnly

        ''' <summary>
        ''' Separate copy of the offset for this level, kept equal to the base's copy by
        ''' SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 1 by this class's Validate and used by its constructors when they compute the
        ''' offset.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' With computelocationsOffset set, Params becomes the last of the visible locations, by
        ''' the same count-minus-expected rule as the writable twin.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Has no setter, so expressions compiled against this level cannot assign Params. Each
        ''' read still goes to the location at offset + 0.
        ''' </summary>
        Protected ReadOnly Property Params() As Parameters
            Get
                Return CType(Me.GetVariableValue((0 + Me.locationsOffset)),Parameters)
            End Get
        End Property

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Same check as the writable twin: Params of type Parameters at offset + 0. The offset is
        ''' recomputed as count - 1 when the count is being validated.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 1)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 1)
            End If
            ' Recorded before the name and type test, so a failed validation still leaves the
            ' count at 1.
            expectedLocationsCount = 1
            If ((locationReferences((offset + 0)).Name <> "Params")  _
                        OrElse (Not (locationReferences((offset + 0)).Type Is GetType(Parameters)) = true)) Then
                Return false
            End If
            ' Ends at the read-only base, whose Validate accepts everything, so the result here
            ' depends only on the Params check.
            Return Workflow1_TypedDataContext0_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Working-data level that owns relative indices 1 through 10; index 0 is left to the Params
    ''' level. The Integer, Date and TimeSpan variables are cached in fields and synchronised
    ''' through GetValueTypeValues and SetValueTypeValues.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext2
        Inherits Workflow1_TypedDataContext1

        ''' <summary>
        ''' Offset for indices 1 to 10 at this level. It is forwarded unchanged, so Params at offset
        ''' + 0 in the base belongs to the same block of 11.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 11 by Validate, which counts Params as well as this level's ten variables.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' The fields from here to duration are working copies of value-type locations 3, 4, 5, 7,
        ''' 8, 9 and 10. They are only current after GetValueTypeValues has run.
        ''' </summary>
        Protected countMissing As Integer

        Protected countChanges As Integer

        Protected countNoChanges As Integer

        Protected CommandsCount As Integer

        Protected startDateTime As Date

        Protected endDateTime As Date

        Protected duration As System.TimeSpan

        ''' <summary>
        ''' The offset is the list count minus 11. Example: 11 visible locations give 0, so Params
        ''' sits at 0 and duration at 10; 13 give 2, so duration sits at 12.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                ' A single call here sets the offset at this level and, through the forwarding
                ' chain, at the Params level.
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Same offset computation over live Location objects.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Leaves the offset at 0, so all eleven variables are taken from the start of the list.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Reads and writes index offset + 1 directly on each access. Unlike the integer, date and
        ''' duration variables, it has no cached field to refresh.
        ''' </summary>
        Protected Property Dbdf() As Entity.DBShema.DBDefinitionFile
            Get
                Return CType(Me.GetVariableValue((1 + Me.locationsOffset)),Entity.DBShema.DBDefinitionFile)
            End Get
            Set(ByVal value As Entity.DBShema.DBDefinitionFile)
                Me.SetVariableValue((1 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Index offset + 2. It is accessed directly, so an assignment takes effect at once without
        ''' a SetValueTypeValues call.
        ''' </summary>
        Protected Property newVersion() As DBVersion
            Get
                Return CType(Me.GetVariableValue((2 + Me.locationsOffset)),DBVersion)
            End Get
            Set(ByVal value As DBVersion)
                Me.SetVariableValue((2 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Index offset + 6 sits between the count variables at 5 and 7. Validate checks it
        ''' separately, so moving it means changing this getter, the setter and the name check
        ''' together.
        ''' </summary>
        Protected Property oldVersion() As DBVersion
            Get
                Return CType(Me.GetVariableValue((6 + Me.locationsOffset)),DBVersion)
            End Get
            Set(ByVal value As DBVersion)
                Me.SetVariableValue((6 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base wrapper with the same framework cache call.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Forwarding down the chain keeps this level's indices and the Params index in the same
        ''' block of 11.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Builds a lambda reading the startDateTime field and passes it to the base's
        ''' RewriteExpressionTree. The tree must read the same member as the matching getter, so
        ''' change the two together.
        ''' </summary>
        Friend Function __Expr3GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of Date)) = Function() Me.startDateTime
            Return RewriteExpressionTree(expressionTree)
        End Function

        ''' <summary>
        ''' Reads the cached field as it stands. It does not refresh from the location, which is why
        ''' the ValueType wrapper exists.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr3Get() As Date
            Return Me.startDateTime
        End Function

        ''' <summary>
        ''' Reloads all cached value-type fields from their locations first, so the value returned
        ''' is the one currently stored in location 8.
        ''' </summary>
        Public Function ValueType___Expr3Get() As Date
            Me.GetValueTypeValues
            Return Me.__Expr3Get
        End Function

        ''' <summary>
        ''' Changes only the field. The location is unchanged until SetValueTypeValues copies the
        ''' field back.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr3Set(ByVal value As Date)
            Me.startDateTime = value
        End Sub

        ''' <summary>
        ''' Reload, assign, write back: reloading first keeps the write-back from overwriting the
        ''' other six cached variables with stale values.
        ''' </summary>
        Public Sub ValueType___Expr3Set(ByVal value As Date)
            Me.GetValueTypeValues
            Me.__Expr3Set(value)
            ' Copies all seven cached fields back to their locations, not just startDateTime;
            ' after the reload, the other six still hold the values just read.
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Tree for the Dbdf property. It goes through GetVariableValue rather than a cached field,
        ''' so the ValueType reload does not affect its result.
        ''' </summary>
        Friend Function __Expr21GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of Entity.DBShema.DBDefinitionFile)) = Function() Me.Dbdf
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr21Get() As Entity.DBShema.DBDefinitionFile
            Return Me.Dbdf
        End Function

        Public Function ValueType___Expr21Get() As Entity.DBShema.DBDefinitionFile
            Me.GetValueTypeValues
            Return Me.__Expr21Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr21Set(ByVal value As Entity.DBShema.DBDefinitionFile)
            Me.Dbdf = value
        End Sub

        Public Sub ValueType___Expr21Set(ByVal value As Entity.DBShema.DBDefinitionFile)
            Me.GetValueTypeValues
            Me.__Expr21Set(value)
            Me.SetValueTypeValues
        End Sub

        Friend Function __Expr23GetTree() As System.Linq.Expressions.Expression
            ' Tree and accessors for newVersion. They follow the same get and set pattern as Dbdf,
            ' against index offset + 2.
            Dim expressionTree As Expression(Of Func(Of DBVersion)) = Function() Me.newVersion
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr23Get() As DBVersion
            Return Me.newVersion
        End Function

        Public Function ValueType___Expr23Get() As DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr23Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr23Set(ByVal value As DBVersion)
            Me.newVersion = value
        End Sub

        Public Sub ValueType___Expr23Set(ByVal value As DBVersion)
            Me.GetValueTypeValues
            Me.__Expr23Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The oldVersion expressions numbered 26, 29, 31 and 33 are identical, so any change to
        ''' the oldVersion member must be made in all four.
        ''' </summary>
        Friend Function __Expr26GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of DBVersion)) = Function() Me.oldVersion
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr26Get() As DBVersion
            Return Me.oldVersion
        End Function

        Public Function ValueType___Expr26Get() As DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr26Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr26Set(ByVal value As DBVersion)
            Me.oldVersion = value
        End Sub

        Public Sub ValueType___Expr26Set(ByVal value As DBVersion)
            Me.GetValueTypeValues
            Me.__Expr26Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Second oldVersion expression. Its getter, setter and ValueType wrappers behave exactly
        ''' like those of expression 26.
        ''' </summary>
        Friend Function __Expr29GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of DBVersion)) = Function() Me.oldVersion
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr29Get() As DBVersion
            Return Me.oldVersion
        End Function

        Public Function ValueType___Expr29Get() As DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr29Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr29Set(ByVal value As DBVersion)
            Me.oldVersion = value
        End Sub

        Public Sub ValueType___Expr29Set(ByVal value As DBVersion)
            Me.GetValueTypeValues
            Me.__Expr29Set(value)
            Me.SetValueTypeValues
        End Sub

        Friend Function __Expr31GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of DBVersion)) = Function() Me.oldVersion
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr31Get() As DBVersion
            Return Me.oldVersion
        End Function

        Public Function ValueType___Expr31Get() As DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr31Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr31Set(ByVal value As DBVersion)
            Me.oldVersion = value
        End Sub

        Public Sub ValueType___Expr31Set(ByVal value As DBVersion)
            Me.GetValueTypeValues
            Me.__Expr31Set(value)
            Me.SetValueTypeValues
        End Sub

        Friend Function __Expr33GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of DBVersion)) = Function() Me.oldVersion
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr33Get() As DBVersion
            Return Me.oldVersion
        End Function

        Public Function ValueType___Expr33Get() As DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr33Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr33Set(ByVal value As DBVersion)
            Me.oldVersion = value
        End Sub

        Public Sub ValueType___Expr33Set(ByVal value As DBVersion)
            Me.GetValueTypeValues
            Me.__Expr33Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Tree over the cached countNoChanges field, which mirrors index offset + 5. Only the
        ''' ValueType wrappers keep it in step with the location.
        ''' </summary>
        Friend Function __Expr44GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of Integer)) = Function() Me.countNoChanges
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr44Get() As Integer
            Return Me.countNoChanges
        End Function

        Public Function ValueType___Expr44Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr44Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr44Set(ByVal value As Integer)
            Me.countNoChanges = value
        End Sub

        ''' <summary>
        ''' A direct assignment through __Expr44Set without this wrapper would leave location 5
        ''' unchanged and would be lost at the next reload.
        ''' </summary>
        Public Sub ValueType___Expr44Set(ByVal value As Integer)
            Me.GetValueTypeValues
            Me.__Expr44Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Reads the countMissing field, which mirrors index offset + 3. A count incremented
        ''' through this pair changes the location only via the ValueType set wrapper.
        ''' </summary>
        Friend Function __Expr47GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of Integer)) = Function() Me.countMissing
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr47Get() As Integer
            Return Me.countMissing
        End Function

        Public Function ValueType___Expr47Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr47Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr47Set(ByVal value As Integer)
            Me.countMissing = value
        End Sub

        Public Sub ValueType___Expr47Set(ByVal value As Integer)
            Me.GetValueTypeValues
            Me.__Expr47Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Reads the countChanges field, which mirrors index offset + 4, with the same reload and
        ''' write-back pattern as the other counts.
        ''' </summary>
        Friend Function __Expr48GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of Integer)) = Function() Me.countChanges
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr48Get() As Integer
            Return Me.countChanges
        End Function

        Public Function ValueType___Expr48Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr48Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr48Set(ByVal value As Integer)
            Me.countChanges = value
        End Sub

        Public Sub ValueType___Expr48Set(ByVal value As Integer)
            Me.GetValueTypeValues
            Me.__Expr48Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Reads the cached endDateTime field, which mirrors index offset + 9.
        ''' </summary>
        Friend Function __Expr162GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of Date)) = Function() Me.endDateTime
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr162Get() As Date
            Return Me.endDateTime
        End Function

        Public Function ValueType___Expr162Get() As Date
            Me.GetValueTypeValues
            Return Me.__Expr162Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr162Set(ByVal value As Date)
            Me.endDateTime = value
        End Sub

        Public Sub ValueType___Expr162Set(ByVal value As Date)
            Me.GetValueTypeValues
            Me.__Expr162Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Reads the cached duration field at index offset + 10. Any arithmetic that produces it
        ''' happens in other expressions; this one only reads and assigns.
        ''' </summary>
        Friend Function __Expr166GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of System.TimeSpan)) = Function() Me.duration
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr166Get() As System.TimeSpan
            Return Me.duration
        End Function

        Public Function ValueType___Expr166Get() As System.TimeSpan
            Me.GetValueTypeValues
            Return Me.__Expr166Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr166Set(ByVal value As System.TimeSpan)
            Me.duration = value
        End Sub

        Public Sub ValueType___Expr166Set(ByVal value As System.TimeSpan)
            Me.GetValueTypeValues
            Me.__Expr166Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Copies seven value-type locations into fields; indices 0, 1, 2 and 6 are skipped because
        ''' they are read through properties. The casts fail if a location holds a value that cannot
        ''' convert to the field's type.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.countMissing = CType(Me.GetVariableValue((3 + Me.locationsOffset)),Integer)
            Me.countChanges = CType(Me.GetVariableValue((4 + Me.locationsOffset)),Integer)
            Me.countNoChanges = CType(Me.GetVariableValue((5 + Me.locationsOffset)),Integer)
            Me.CommandsCount = CType(Me.GetVariableValue((7 + Me.locationsOffset)),Integer)
            Me.startDateTime = CType(Me.GetVariableValue((8 + Me.locationsOffset)),Date)
            Me.endDateTime = CType(Me.GetVariableValue((9 + Me.locationsOffset)),Date)
            Me.duration = CType(Me.GetVariableValue((10 + Me.locationsOffset)),System.TimeSpan)
            ' Lets the base levels load their own cached values after this level's.
            MyBase.GetValueTypeValues
        End Sub

        ''' <summary>
        ''' Writes every cached field back, including CommandsCount, which no expression in this
        ''' class sets. It therefore rewrites location 7 with the value read by the preceding
        ''' GetValueTypeValues.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue((3 + Me.locationsOffset), Me.countMissing)
            Me.SetVariableValue((4 + Me.locationsOffset), Me.countChanges)
            Me.SetVariableValue((5 + Me.locationsOffset), Me.countNoChanges)
            Me.SetVariableValue((7 + Me.locationsOffset), Me.CommandsCount)
            Me.SetVariableValue((8 + Me.locationsOffset), Me.startDateTime)
            Me.SetVariableValue((9 + Me.locationsOffset), Me.endDateTime)
            Me.SetVariableValue((10 + Me.locationsOffset), Me.duration)
            ' Base levels write back after this level, in the same order used for loading.
            MyBase.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Checks all ten of this level's variables, then asks the Params level to check index 0 at
        ''' the same offset. The order of the checks does not matter, because the first mismatch
        ''' returns False.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 11)) Then
                Return false
            End If
            ' With a count check, the block of 11 is taken from the end of the list. Example: 14
            ' references give offset 3, so Dbdf must be at 4 and duration at 13.
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 11)
            End If
            ' Stored before any name check, so constructors use 11 even after a failed validation.
            expectedLocationsCount = 11
            ' Without a count check, the caller's offset is trusted, and indices offset + 1
            ' through offset + 10 must exist in the list.
            If ((locationReferences((offset + 1)).Name <> "Dbdf")  _
                        OrElse (Not (locationReferences((offset + 1)).Type Is GetType(Entity.DBShema.DBDefinitionFile)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 2)).Name <> "newVersion")  _
                        OrElse (Not (locationReferences((offset + 2)).Type Is GetType(DBVersion)) = true)) Then
                Return false
            End If
            ' oldVersion is checked out of index order, right after newVersion. This only changes
            ' which mismatch is found first.
            If ((locationReferences((offset + 6)).Name <> "oldVersion")  _
                        OrElse (Not (locationReferences((offset + 6)).Type Is GetType(DBVersion)) = true)) Then
                Return false
            End If
            ' The count variables must be exactly Integer; a location declared as Long or Int32?
            ' does not match.
            If ((locationReferences((offset + 3)).Name <> "countMissing")  _
                        OrElse (Not (locationReferences((offset + 3)).Type Is GetType(Integer)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 4)).Name <> "countChanges")  _
                        OrElse (Not (locationReferences((offset + 4)).Type Is GetType(Integer)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 5)).Name <> "countNoChanges")  _
                        OrElse (Not (locationReferences((offset + 5)).Type Is GetType(Integer)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 7)).Name <> "CommandsCount")  _
                        OrElse (Not (locationReferences((offset + 7)).Type Is GetType(Integer)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 8)).Name <> "startDateTime")  _
                        OrElse (Not (locationReferences((offset + 8)).Type Is GetType(Date)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 9)).Name <> "endDateTime")  _
                        OrElse (Not (locationReferences((offset + 9)).Type Is GetType(Date)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 10)).Name <> "duration")  _
                        OrElse (Not (locationReferences((offset + 10)).Type Is GetType(System.TimeSpan)) = true)) Then
                Return false
            End If
            ' Passes False, so the Params level keeps this offset instead of recomputing count -
            ' 1, which would point at duration.
            Return Workflow1_TypedDataContext1.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only twin of the working-data context. Its reference properties have no setter; its
    ''' expressions read the schema file, the versions and the parameters and compute log text
    ''' and durations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Partial Private Class Workflow1_TypedDataContext2_ForReadOnly
        Inherits Workflow1_TypedDataContext1_ForReadOnly

        ''' <summary>
        ''' This read-only level's copy of the offset, forwarded to the read-only Params level.
        ''' </summary>
        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Cached copies of the value-type variables. The getters below read these fields, so their
        ''' values depend on what GetValueTypeValues loads before each read.
        ''' </summary>
        Protected countMissing As Integer

        Protected countChanges As Integer

        Protected countNoChanges As Integer

        Protected CommandsCount As Integer

        Protected startDateTime As Date

        Protected endDateTime As Date

        Protected duration As System.TimeSpan

        ''' <summary>
        ''' Same offset rule as the writable twin: list count minus this class's expected count.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Read-only counterparts of the writable properties at indices 1, 2 and 6; each read goes
        ''' straight to the location.
        ''' </summary>
        Protected ReadOnly Property Dbdf() As Entity.DBShema.DBDefinitionFile
            Get
                Return CType(Me.GetVariableValue((1 + Me.locationsOffset)),Entity.DBShema.DBDefinitionFile)
            End Get
        End Property

        Protected ReadOnly Property newVersion() As DBVersion
            Get
                Return CType(Me.GetVariableValue((2 + Me.locationsOffset)),DBVersion)
            End Get
        End Property

        Protected ReadOnly Property oldVersion() As DBVersion
            Get
                Return CType(Me.GetVariableValue((6 + Me.locationsOffset)),DBVersion)
            End Get
        End Property

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Forwards the offset so that Params in the read-only base resolves to offset + 0.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Reads GetLogText on Params. If the Params location holds Nothing, evaluation throws
        ''' NullReferenceException.
        ''' </summary>
        Friend Function __Expr0GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of String)) = Function() Me.Params.GetLogText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr0Get() As String
            Return Me.Params.GetLogText
        End Function

        ''' <summary>
        ''' The reload here does not affect the result, because Params is read through its location
        ''' rather than a cached field.
        ''' </summary>
        Public Function ValueType___Expr0Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr0Get
        End Function

        ''' <summary>
        ''' Returns the log file path from Params. Expression 5 builds the same lambda, so a change
        ''' to how the path is read must be made in both.
        ''' </summary>
        Friend Function __Expr1GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr1Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr1Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr1Get
        End Function

        ''' <summary>
        ''' Has no dependence on any location, so each evaluation returns the current local time.
        ''' </summary>
        Friend Function __Expr2GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of Date)) = Function() DateTime.Now
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr2Get() As Date
            Return DateTime.Now
        End Function

        Public Function ValueType___Expr2Get() As Date
            Me.GetValueTypeValues
            Return Me.__Expr2Get
        End Function

        ''' <summary>
        ''' Builds the start line from the cached startDateTime field. The "G" format gives the
        ''' general date and long time pattern of the current culture, so the text varies with
        ''' culture settings.
        ''' </summary>
        Friend Function __Expr4GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of String)) = Function() (("Start: "  _
                            + Me.startDateTime.ToString("G")))
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr4Get() As String
            ' String concatenation with + works here because both operands are String. A Nothing
            ' left operand would be treated as an empty string by VB.
            Return ("Start: " + Me.startDateTime.ToString("G"))
        End Function

        Public Function ValueType___Expr4Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr4Get
        End Function

        ''' <summary>
        ''' Duplicate of expression 1. Both read LogFilePath from Params at the time of evaluation.
        ''' </summary>
        Friend Function __Expr5GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As Expression(Of Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr5Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr5Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr5Get
        End Function
    End Class
End Class
