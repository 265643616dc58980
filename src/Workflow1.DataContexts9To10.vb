' Supplies typed data contexts through which a workflow's compiled expressions read and write
' workflow variables. Each context class maps named properties and fields to slots in a list of
' locations, at a fixed index plus an offset. Classes form two parallel inheritance chains: a
' writable one (level 10 derives from level 9) and a read-only one (level 10_ForReadOnly derives
' from 9_ForReadOnly). At each level, Validate checks the names and types of that level's slots
' and then hands the same offset to its parent. Constructors and SetLocationsOffset pass the
' offset down the chain the same way. Per expression, a Get, an optional Set and a GetTree method
' must stay in step: value-type variables are copied into fields before evaluation and written
' back after a set.
Imports System.Activities
Imports System.Activities.Expressions
Imports System.Activities.Statements
Imports System.Activities.XamlIntegration
Imports System.Collections.Generic
Imports System.Reflection
Imports Ixtelix.Data.Info
Imports Entity.DBShema

Partial Public Class Workflow1
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot

    Partial Private Class Workflow1_TypedDataContext9_ForReadOnly
        Inherits Workflow1_TypedDataContext8_ForReadOnly

        ''' <summary>
        ''' Reads oldVersion directly. Any value-type state it depends on must already have been
        ''' loaded, so callers go through the ValueType___ wrapper when that matters.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr78Get() As Entity.DBShema.DBVersion
            Return Me.oldVersion
        End Function

        ''' <summary>
        ''' Wrapper pattern used throughout: it first refreshes value-type fields from their
        ''' locations (here tableStructChanged and those of the base levels), then evaluates the
        ''' expression. A value-type variable is read as its stored value rather than a stale field
        ''' copy only when this wrapper runs first.
        ''' </summary>
        Public Function ValueType___Expr78Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr78Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 79.
        ''' </summary>
        Friend Function __Expr79GetTree() As System.Linq.Expressions.Expression
            ' The lambda captures Me, so RewriteExpressionTree receives a tree whose body is a
            ' property access on this context, not a constant value. The tree and __Expr79Get must
            ' describe the same expression.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of Parameters)) = (Function()  _
Me.Params)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr79Get() As Parameters
            Return Me.Params
        End Function

        Public Function ValueType___Expr79Get() As Parameters
            Me.GetValueTypeValues
            Return Me.__Expr79Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 99.
        ''' </summary>
        Friend Function __Expr99GetTree() As System.Linq.Expressions.Expression
            ' StrDup(80, "-") yields a string of exactly 80 hyphen characters. The expression tree
            ' and the getter below must keep the same count and character.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Microsoft.VisualBasic.StrDup(80,"-"))
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr99Get() As String
            Return Microsoft.VisualBasic.StrDup(80,"-")
        End Function

        Public Function ValueType___Expr99Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr99Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 100.
        ''' </summary>
        Friend Function __Expr100GetTree() As System.Linq.Expressions.Expression
            ' Expressions 100 and 101 both evaluate Params.LogFilePath. If Params is Nothing,
            ' evaluating either one throws a NullReferenceException.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.Params.LogFilePath)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr100Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr100Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr100Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 101.
        ''' </summary>
        Friend Function __Expr101GetTree() As System.Linq.Expressions.Expression
            ' Same body as expression 100 but a separate expression slot, so the two must be kept
            ' identical only if their activities are meant to log to the same path.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.Params.LogFilePath)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr101Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr101Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr101Get
        End Function

        ''' <summary>
        ''' Loads this level's value-type variable before delegating to the base, so each level
        ''' refreshes its own slots and then the levels below it. This level adds no
        ''' SetValueTypeValues because tableStructChanged is only read here.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            ' The slot is 12 plus the offset. With offset 0 it reads location 12; with offset 3 it
            ' reads location 15. CType turns the stored Object into a Boolean.
            Me.tableStructChanged = CType(Me.GetVariableValue((12 + Me.locationsOffset)),Boolean)
            MyBase.GetValueTypeValues
        End Sub

        ''' <summary>
        ''' Checks that the location references match the slots this level expects, then defers to
        ''' the level-8 read-only context for the lower slots. It returns False on the first
        ''' mismatch. When validateLocationCount is False, the offset passed in is used unchanged
        ''' and no count check is made.
        ''' </summary>
        Public Shared Overloads Function Validate(locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference),validateLocationCount As Boolean,offset As Integer) As Boolean
            ' With the count check on, fewer than 15 references cannot hold slots 0 through 14, so
            ' validation fails before any index is touched.
            If ((validateLocationCount AndAlso (locationReferences.Count<15))  _
                        = true) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                ' Extra references are assumed to lie before this context's slots. For example, 18
                ' references give offset 3, so PkStatus is expected at index 16 and
                ' tableStructChanged at index 15.
                offset = (locationReferences.Count - 15)
            End If
            ' Stores the level's slot count in shared state. The constructors later subtract it
            ' from the location count to get the offset, so they give the right offset only after
            ' Validate has run.
            Workflow1_TypedDataContext9_ForReadOnly.expectedLocationsCount = 15
            ' Is compares exact types, so a reference typed as a subclass of DiffInfo fails
            ' validation just as a wrong name does.
            If (((locationReferences.Item(offset+13).Name = "PkStatus")  _
                        = false)  _
                        OrElse (((locationReferences.Item(offset+13).Type Is GetType(DBMigration.SqlScriptGenerator.DiffInfo))  _
                        = false))) Then
                Return false
            End If
            If (((locationReferences.Item(offset+14).Name = "UkStatus")  _
                        = false)  _
                        OrElse (((locationReferences.Item(offset+14).Type Is GetType(DBMigration.SqlScriptGenerator.DiffInfo))  _
                        = false))) Then
                Return false
            End If
            If (((locationReferences.Item(offset+12).Name = "tableStructChanged")  _
                        = false)  _
                        OrElse (((locationReferences.Item(offset+12).Type Is GetType(Boolean))  _
                        = false))) Then
                Return false
            End If
            ' Passes False so the parent reuses this offset instead of recomputing it from its own
            ' smaller expected count, which would shift every slot.
            Return Workflow1_TypedDataContext8_ForReadOnly.Validate(locationReferences,false,offset)
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext10
        Inherits Workflow1_TypedDataContext9

        ''' <summary>
        ''' Each level keeps its own private copy of the offset. SetLocationsOffset must therefore
        ''' reach every level through the MyBase chain, or a lower level would index from the wrong
        ''' slot.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 19 by Validate and read by the constructors. It is shared by all instances of
        ''' this class.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' A field copy of the Integer workflow variable in slot 15. GetValueTypeValues refreshes
        ''' it from the location, and SetValueTypeValues writes it back; changes made between those
        ''' calls are otherwise lost.
        ''' </summary>
        Protected Status As Integer

        ''' <summary>
        ''' Passes False to the base so that only this most-derived constructor computes the offset.
        ''' It then pushes the offset down through SetLocationsOffset. If every level computed its
        ''' own offset, each would subtract a different expected count.
        ''' </summary>
        Public Sub New(locations As System.Collections.Generic.IList(Of System.Activities.LocationReference),activityContext As System.Activities.ActivityContext,computelocationsOffset As Boolean)
            MyBase.New(locations,activityContext,false)
            If (computelocationsOffset = true) Then
                ' For example, 21 locations minus the expected 19 gives offset 2, so Status is
                ' read from location 17 and OldTbl from location 20.
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext10.expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Same offset rule as the reference-based constructor, but over live Location objects
        ''' rather than references.
        ''' </summary>
        Public Sub New(locations As System.Collections.Generic.IList(Of System.Activities.Location),computelocationsOffset As Boolean)
            MyBase.New(locations,false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext10.expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Leaves the offset at its default of 0, so the slots are read at their base indices 15
        ''' through 18.
        ''' </summary>
        Public Sub New(locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Read and written directly through slot 16 plus the offset with no field copy. Unlike
        ''' Status, it needs no Get/SetValueTypeValues round trip.
        ''' </summary>
        Protected Property tmpLog As String
            Get
                Return CType(Me.GetVariableValue((16 + Me.locationsOffset)),String)
            End Get
            Set
                Me.SetVariableValue((16 + Me.locationsOffset),Value)
            End Set
        End Property

        ''' <summary>
        ''' Slot 17 plus the offset. CType throws an InvalidCastException if the location holds
        ''' something other than a Table; a Nothing value passes through as Nothing.
        ''' </summary>
        Protected Property NewTbl As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((17 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
            Set
                Me.SetVariableValue((17 + Me.locationsOffset),Value)
            End Set
        End Property

        ''' <summary>
        ''' Slot 18 plus the offset, next to NewTbl. Validate checks both slots for the type Table.
        ''' </summary>
        Protected Property OldTbl As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((18 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
            Set
                Me.SetVariableValue((18 + Me.locationsOffset),Value)
            End Set
        End Property

        ''' <summary>
        ''' Shadows the inherited helper and forwards every argument unchanged to
        ''' CompiledDataContext.GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(dataContextActivities As Object,activityContext As System.Activities.ActivityContext,compiledRoot As System.Activities.Activity,forImplementation As Boolean,compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities,activityContext,compiledRoot,forImplementation,compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Records the offset at this level, then hands the same value to the base. Every level in
        ''' the chain ends up indexing with the same offset.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Returns the expression tree of expression 87.
        ''' </summary>
        Friend Function __Expr87GetTree() As System.Linq.Expressions.Expression
            ' Expressions 87, 89, 92, 94, 96 and 98 all name scriptText. Each has both a getter
            ' and a setter, because the variable is used as an assignment target.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.scriptText)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr87Get() As String
            Return Me.scriptText
        End Function

        Public Function ValueType___Expr87Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr87Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr87Set(value As String)
            Me.scriptText = value
        End Sub

        ''' <summary>
        ''' The order matters. GetValueTypeValues first refreshes Status and the lower levels'
        ''' value-type fields. Then the assignment runs. Then SetValueTypeValues writes Status back,
        ''' so the stored value-type variables end up consistent with the fields.
        ''' </summary>
        Public Sub ValueType___Expr87Set(value As String)
            Me.GetValueTypeValues
            Me.__Expr87Set(value)
            ' Without this call, any change to the Status field made during this step would not
            ' reach its location.
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Returns the expression tree of expression 89.
        ''' </summary>
        Friend Function __Expr89GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.scriptText)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr89Get() As String
            Return Me.scriptText
        End Function

        Public Function ValueType___Expr89Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr89Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr89Set(value As String)
            Me.scriptText = value
        End Sub

        Public Sub ValueType___Expr89Set(value As String)
            Me.GetValueTypeValues
            Me.__Expr89Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Returns the expression tree of expression 92.
        ''' </summary>
        Friend Function __Expr92GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.scriptText)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr92Get() As String
            Return Me.scriptText
        End Function

        Public Function ValueType___Expr92Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr92Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr92Set(value As String)
            Me.scriptText = value
        End Sub

        Public Sub ValueType___Expr92Set(value As String)
            Me.GetValueTypeValues
            Me.__Expr92Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Returns the expression tree of expression 94.
        ''' </summary>
        Friend Function __Expr94GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.scriptText)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr94Get() As String
            Return Me.scriptText
        End Function

        Public Function ValueType___Expr94Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr94Get
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Sub __Expr94Set(value As String)
            Me.scriptText = value
        End Sub

        Public Sub ValueType___Expr94Set(value As String)
            Me.GetValueTypeValues
            Me.__Expr94Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Returns the expression tree of expression 96.
        ''' </summary>
        Friend Function __Expr96GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.scriptText)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr96Get() As String
            Return Me.scriptText
        End Function

        Public Function ValueType___Expr96Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr96Get
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Sub __Expr96Set(value As String)
            Me.scriptText = value
        End Sub

        Public Sub ValueType___Expr96Set(value As String)
            Me.GetValueTypeValues
            Me.__Expr96Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Returns the expression tree of expression 98.
        ''' </summary>
        Friend Function __Expr98GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.scriptText)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr98Get() As String
            Return Me.scriptText
        End Function

        Public Function ValueType___Expr98Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr98Get
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Sub __Expr98Set(value As String)
            Me.scriptText = value
        End Sub

        Public Sub ValueType___Expr98Set(value As String)
            Me.GetValueTypeValues
            Me.__Expr98Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Refreshes Status from slot 15 plus the offset, then lets the base levels refresh their
        ''' own fields. For example, with offset 2 it reads location 17.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.Status = CType(Me.GetVariableValue((15 + Me.locationsOffset)),Integer)
            MyBase.GetValueTypeValues
        End Sub

        ''' <summary>
        ''' Mirror of GetValueTypeValues. It writes this level's Status to slot 15 plus the offset
        ''' before the base levels write theirs.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue((15 + Me.locationsOffset),Me.Status)
            MyBase.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Validates slots 15 through 18 of this level, then slots 0 through 14 through the level-9
        ''' Validate. With the count check on, fewer than 19 references fail immediately.
        ''' </summary>
        Public Shared Overloads Function Validate(locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference),validateLocationCount As Boolean,offset As Integer) As Boolean
            If ((validateLocationCount AndAlso (locationReferences.Count<19))  _
                        = true) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                ' For example, 19 references give offset 0, and 20 give offset 1, so tmpLog is
                ' then expected at index 17 and Status at index 16.
                offset = (locationReferences.Count - 19)
            End If
            ' The constructors depend on this value. An instance built before Validate ever ran
            ' would subtract 0 and use the whole location count as its offset.
            Workflow1_TypedDataContext10.expectedLocationsCount = 19
            ' Name and type must both match. A slot named tmpLog but typed as anything other than
            ' String fails.
            If (((locationReferences.Item(offset+16).Name = "tmpLog")  _
                        = false)  _
                        OrElse (((locationReferences.Item(offset+16).Type Is GetType(String))  _
                        = false))) Then
                Return false
            End If
            If (((locationReferences.Item(offset+17).Name = "NewTbl")  _
                        = false)  _
                        OrElse (((locationReferences.Item(offset+17).Type Is GetType(Entity.DBShema.Table))  _
                        = false))) Then
                Return false
            End If
            If (((locationReferences.Item(offset+18).Name = "OldTbl")  _
                        = false)  _
                        OrElse (((locationReferences.Item(offset+18).Type Is GetType(Entity.DBShema.Table))  _
                        = false))) Then
                Return false
            End If
            If (((locationReferences.Item(offset+15).Name = "Status")  _
                        = false)  _
                        OrElse (((locationReferences.Item(offset+15).Type Is GetType(Integer))  _
                        = false))) Then
                Return false
            End If
            ' Passes False with the computed offset, so level 9 checks its slots at 12 plus the
            ' offset through 14 plus the offset without redoing the count check.
            Return Workflow1_TypedDataContext9.Validate(locationReferences,false,offset)
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
Partial Private Class Workflow1_TypedDataContext10_ForReadOnly
        Inherits Workflow1_TypedDataContext9_ForReadOnly

        ''' <summary>
        ''' Same scheme as the writable level-10 constructor: the base is built without computing an
        ''' offset, then this level computes it from its own expected count and pushes it down.
        ''' </summary>
        Public Sub New(locations As System.Collections.Generic.IList(Of System.Activities.LocationReference),activityContext As System.Activities.ActivityContext,computelocationsOffset As Boolean)
            MyBase.New(locations,activityContext,false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext10_ForReadOnly.expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locations As System.Collections.Generic.IList(Of System.Activities.Location),computelocationsOffset As Boolean)
            MyBase.New(locations,false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext10_ForReadOnly.expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Read-only views over the same slots 16 through 18 as the writable level-10 context.
        ''' Expressions evaluated in this context can read these variables but not assign them.
        ''' </summary>
        Protected ReadOnly Property tmpLog As String
            Get
                Return CType(Me.GetVariableValue((16 + Me.locationsOffset)),String)
            End Get
        End Property

        Protected ReadOnly Property NewTbl As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((17 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
        End Property

        Protected ReadOnly Property OldTbl As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((18 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
        End Property

        ''' <summary>
        ''' Forwards its arguments unchanged to CompiledDataContext.GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(dataContextActivities As Object,activityContext As System.Activities.ActivityContext,compiledRoot As System.Activities.Activity,forImplementation As Boolean,compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities,activityContext,compiledRoot,forImplementation,compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset for this read-only level and propagates it to 9_ForReadOnly and below.
        ''' This keeps tmpLog, NewTbl and OldTbl aligned with the inherited slots.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Returns the expression tree of expression 83.
        ''' </summary>
        Friend Function __Expr83GetTree() As System.Linq.Expressions.Expression
            ' The tree accesses the tmpLog property of this context, so its value is read from
            ' slot 16 plus the offset at evaluation time.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.tmpLog)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr83Get() As String
            Return Me.tmpLog
        End Function

        Public Function ValueType___Expr83Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr83Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 84.
        ''' </summary>
        Friend Function __Expr84GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
Me.Params.LogFilePath)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr84Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr84Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr84Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 85.
        ''' </summary>
        Friend Function __Expr85GetTree() As System.Linq.Expressions.Expression
            ' Status is an Integer field, not a location-backed property. ValueType___Expr85Get
            ' must refresh it before this value is current.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = (Function()  _
Me.Status)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr85Get() As Integer
            Return Me.Status
        End Function

        Public Function ValueType___Expr85Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr85Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 86.
        ''' </summary>
        Friend Function __Expr86GetTree() As System.Linq.Expressions.Expression
            ' The tree is built node by node rather than from a lambda. It binds scriptText
            ' through the level-8 read-only getter, Params through the level-1 read-only getter,
            ' and SqlCreateTable by its exact parameter types (Table, Boolean, DBAppType,
            ' Boolean). If any of these is renamed, moved or has its signature changed, GetMethod
            ' returns Nothing and building the tree fails.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of System.Func(Of String))(System.Linq.Expressions.Expression.Call(Nothing,CType(GetType(System.String).GetMethod("Concat",New System.Type() {GetType(System.String), GetType(System.String), GetType(System.String)}),System.Reflection.MethodInfo),New System.Linq.Expressions.Expression() {System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext8_ForReadOnly).GetMethod("get_scriptText",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)), System.Linq.Expressions.Expression.Call(Nothing,GetType(DBMigration.SqlScriptGenerator.TableExtensions).GetMethod("SqlCreateTable",System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static,Nothing,New System.Type() {GetType(Entity.DBShema.Table), GetType(Boolean), GetType(Ixtelix.Data.Info.DBAppType), GetType(Boolean)},Nothing),New System.Linq.Expressions.Expression() {System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly).GetMethod("get_NewTbl",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)), System.Linq.Expressions.Expression.Constant(True,GetType(Boolean)), System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)),GetType(Parameters).GetMethod("get_DBInfo",New System.Type(-1) {})),GetType(Ixtelix.Data.Info.DBInfoBase).GetMethod("get_DBAppType",System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)), System.Linq.Expressions.Expression.Constant(False,GetType(Boolean))}), System.Linq.Expressions.Expression.Constant(vbCrLf,GetType(String))}),New System.Linq.Expressions.ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr86Get() As String
            ' Appends the CREATE script for NewTbl and a CR LF pair to the accumulated scriptText,
            ' using the database application type from Params.DBInfo. It must match the tree above
            ' argument for argument.
            Return (Me.scriptText + (SqlScriptGenerator.TableExtensions.SqlCreateTable(Me.NewTbl,True,Me.Params.DBInfo.DBAppType,false) + vbCrLf))
        End Function

        Public Function ValueType___Expr86Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr86Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 88.
        ''' </summary>
        Friend Function __Expr88GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
String.Concat(Me.scriptText,"GO"+vbCrLf))
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr88Get() As String
            ' Appends GO and CR LF, the batch separator recognized by SQL Server tools, so the
            ' statements before it run as their own batch.
            Return (Me.scriptText + ("GO"+vbCrLf))
        End Function

        Public Function ValueType___Expr88Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr88Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 90.
        ''' </summary>
        Friend Function __Expr90GetTree() As System.Linq.Expressions.Expression
            ' tableStructChanged is a field that GetValueTypeValues loads from slot 12 plus the
            ' offset. The ValueType___ wrapper must run before this value can be relied on.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = (Function()  _
Me.tableStructChanged)
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr90Get() As Boolean
            Return Me.tableStructChanged
        End Function

        Public Function ValueType___Expr90Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr90Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 91.
        ''' </summary>
        Friend Function __Expr91GetTree() As System.Linq.Expressions.Expression
            ' Built node by node like expression 86. SqlUpdateTable is bound by the exact
            ' parameter list (Table, Table, Boolean, Boolean, DatabaseInfo, DBAppType). NewTbl and
            ' OldTbl come from this class's getters, while DBInfo is read twice from Params: once
            ' as the DatabaseInfo argument and once for its DBAppType.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of System.Func(Of String))(System.Linq.Expressions.Expression.Call(Nothing,CType(GetType(System.String).GetMethod("Concat",New System.Type() {GetType(System.String), GetType(System.String), GetType(System.String)}),System.Reflection.MethodInfo),New System.Linq.Expressions.Expression() {System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext8_ForReadOnly).GetMethod("get_scriptText",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)), System.Linq.Expressions.Expression.Call(Nothing,GetType(DBMigration.SqlScriptGenerator.TableExtensions).GetMethod("SqlUpdateTable",System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static,Nothing,New System.Type() {GetType(Entity.DBShema.Table), GetType(Entity.DBShema.Table), GetType(Boolean), GetType(Boolean), GetType(Ixtelix.Data.Info.DatabaseInfo), GetType(Ixtelix.Data.Info.DBAppType)},Nothing),New System.Linq.Expressions.Expression() {System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly).GetMethod("get_NewTbl",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)), System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly).GetMethod("get_OldTbl",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)), System.Linq.Expressions.Expression.Constant(True,GetType(Boolean)), System.Linq.Expressions.Expression.Constant(False,GetType(Boolean)), System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)),GetType(Parameters).GetMethod("get_DBInfo",New System.Type(-1) {})), System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)),GetType(Parameters).GetMethod("get_DBInfo",New System.Type(-1) {})),GetType(Ixtelix.Data.Info.DBInfoBase).GetMethod("get_DBAppType",System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing))}), System.Linq.Expressions.Expression.Constant(vbCrLf,GetType(String))}),New System.Linq.Expressions.ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr91Get() As String
            ' Appends the script that updates OldTbl toward NewTbl, followed by CR LF, to
            ' scriptText. Argument order must stay identical to the tree, since the tree binds the
            ' same overload by type.
            Return (Me.scriptText + (SqlScriptGenerator.TableExtensions.SqlUpdateTable(Me.NewTbl,Me.OldTbl,True,false,Me.Params.DBInfo,Me.Params.DBInfo.DBAppType) + vbCrLf))
        End Function

        Public Function ValueType___Expr91Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr91Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 93.
        ''' </summary>
        Friend Function __Expr93GetTree() As System.Linq.Expressions.Expression
            ' Same GO separator as expression 88, held in a separate expression slot.
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = (Function()  _
String.Concat(Me.scriptText,"GO"+vbCrLf))
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden>  _
        Public Function __Expr93Get() As String
            Return (Me.scriptText + ("GO"+vbCrLf))
        End Function

        Public Function ValueType___Expr93Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr93Get
        End Function

        ''' <summary>
        ''' Returns the expression tree of expression 95.
        ''' </summary>
        Friend Function __Expr95GetTree() As System.Linq.Expressions.Expression
            ' Appends SqlUpdatePkAndUk output for NewTbl, then CR LF, to scriptText. DBInfo and
            ' its DBAppType are passed as the second and third arguments, and the method is bound
            ' by the parameter types (Table, DatabaseInfo, DBAppType).
            Dim expressionTree AS System.Linq.Expressions.Expression(Of System.Func(Of String)) = System.Linq.Expressions.Expression.Lambda(Of System.Func(Of String))(System.Linq.Expressions.Expression.Call(Nothing,CType(GetType(System.String).GetMethod("Concat",New System.Type() {GetType(System.String), GetType(System.String), GetType(System.String)}),System.Reflection.MethodInfo),New System.Linq.Expressions.Expression() {System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext8_ForReadOnly).GetMethod("get_scriptText",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)), System.Linq.Expressions.Expression.Call(Nothing,GetType(DBMigration.SqlScriptGenerator.TableExtensions).GetMethod("SqlUpdatePkAndUk",System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static,Nothing,New System.Type() {GetType(Entity.DBShema.Table), GetType(Ixtelix.Data.Info.DatabaseInfo), GetType(Ixtelix.Data.Info.DBAppType)},Nothing),New System.Linq.Expressions.Expression() {System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly).GetMethod("get_NewTbl",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)), System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)),GetType(Parameters).GetMethod("get_DBInfo",New System.Type(-1) {})), System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me,GetType(DBMigration.Workflow1.Workflow1_TypedDataContext10_ForReadOnly)),GetType(DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params",System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing)),GetType(Parameters).GetMethod("get_DBInfo",New System.Type(-1) {})),GetType(Ixtelix.Data.Info.DBInfoBase).GetMethod("get_DBAppType",System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance,Nothing,New System.Type(-1) {},Nothing))}), System.Linq.Expressions.Expression.Constant(vbCrLf,GetType(String))}),New System.Linq.Expressions.ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(expressionTree)
        End Function

    End Class

End Class
