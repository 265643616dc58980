' Typed data contexts for the Workflow1 activity let its compiled expressions read and write
' workflow variables through ordinary members. Each class extends the context of the enclosing
' scope, so the inheritance chain follows variable nesting, and each level maps its own variables
' to location indices counted from a shared locationsOffset. Validate walks the chain from the
' innermost level outwards, checking slot names and types and recording the expected count that
' the constructors later subtract from the list size to get that offset. Each expression comes in
' three forms: an expression tree passed to RewriteExpressionTree, a direct getter or setter, and
' a ValueType___ wrapper that syncs cached value-type fields with their locations around the call.
' The _ForReadOnly classes give getters only.
Option Strict Off
Imports System.Activities
Imports System.Activities.XamlIntegration
Imports Entity.DBShema
Imports Ixtelix.Data.Info
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.IO
Imports Ixtelix.Log
Imports Ixtelix.Data.Extensions
Imports Ixtelix.Core.SysCoreFunctions
Imports DBMigration.SqlScriptGenerator

Partial Public Class Workflow1
    Inherits System.Activities.Activity
    
    #Region "Workflow1_TypedDataContext7_ForReadOnly"
    Partial Private Class Workflow1_TypedDataContext7_ForReadOnly
        Inherits DBMigration.Workflow1.Workflow1_TypedDataContext6_ForReadOnly
        
        
        ''' <summary>
        ''' Builds the expression tree for reading scriptFile and passes it through
        ''' RewriteExpressionTree from the base context. __Expr65Get returns the same value
        ''' directly, so if one changes the other must change with it.
        ''' </summary>
        Friend Function __Expr65GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.TextWriter)) = Function() scriptFile
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        ''' <summary>
        ''' Direct evaluation of the same expression. DebuggerHidden keeps the debugger from
        ''' stepping into this one-line accessor.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr65Get]() As System.IO.TextWriter
            Return scriptFile
        End Function
        
        ''' <summary>
        ''' Calls GetValueTypeValues first so that cached value-type fields are refreshed from their
        ''' locations before the read. This keeps the result from depending on stale copies.
        ''' </summary>
        Public Function ValueType___Expr65Get() As System.IO.TextWriter
            Me.GetValueTypeValues()
            Return Me.__Expr65Get
        End Function
        
        ''' <summary>
        ''' Shared by all instances. Validate sets it to 13, the number of locations this level
        ''' covers.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Checks that the last of the 13 slots of this context is "itm" of type Table.
        ''' Lower slots are left to the base class check. It returns False when the list is too
        ''' short or a slot does not match, and it records the expected count as a side effect.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' The count check runs only on the outermost call. Chained calls from derived levels
            ' pass False together with an offset they have already computed.
            If (validateLocationCount AndAlso (locationReferences.Count < 13)) Then
                Return false
            End If
            If validateLocationCount Then
                ' With 15 references the offset becomes 15 − 13 = 2, so the slot checked below is
                ' index 2 + 12 = 14.
                offset = (locationReferences.Count - 13)
            End If
            ' This is stored before the slot check, so the count is recorded even when validation
            ' fails afterwards.
            DBMigration.Workflow1.Workflow1_TypedDataContext7_ForReadOnly.expectedLocationsCount = 13
            If ((locationReferences(offset+12).Name = "itm") _
                        AndAlso (locationReferences(offset+12).Type Is GetType(Entity.DBShema.Table))) Then
                ' Chains to the enclosing level with validateLocationCount False, so that level
                ' reuses this offset rather than computing one from its own smaller count.
                Return DBMigration.Workflow1.Workflow1_TypedDataContext6_ForReadOnly.Validate(locationReferences, false, offset)
            End If
            Return false
        End Function
    End Class
    #End Region
    
    #Region "Workflow1_TypedDataContext8"
    ''' <summary>
    ''' Read-write context for the scope that adds scriptText at relative index 11 on top of
    ''' Workflow1_TypedDataContext2. Workflow1_TypedDataContext9 builds on this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext8
        Inherits DBMigration.Workflow1.Workflow1_TypedDataContext2
        
        ''' <summary>
        ''' The base constructor gets False so it does not compute an offset from its own expected
        ''' count. Only this level computes it, as locations.Count minus the 12 recorded by
        ''' Validate: 14 locations give offset 2. Validate must run first; otherwise
        ''' expectedLocationsCount is still 0 and the offset would equal the whole count.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - DBMigration.Workflow1.Workflow1_TypedDataContext8.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Applies the same offset rule to a list of Location objects instead of location
        ''' references.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - DBMigration.Workflow1.Workflow1_TypedDataContext8.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes the references straight to the base without computing an offset, so
        ''' locationsOffset stays 0 unless SetLocationsOffset is called later.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Position of this scope's first variable within the full location list; every index in
        ''' this class is added to it. Each level keeps its own private copy, and SetLocationsOffset
        ''' keeps all of them equal.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Reads and writes go straight to location 11 + locationsOffset, so no cached copy is
        ''' involved. Validate checks that this slot is named scriptText and has type String.
        ''' </summary>
        Protected Property scriptText() As String
            Get
                Return CType(Me.GetVariableValue((11 + Me.locationsOffset)),String)
            End Get
            Set
                Me.SetVariableValue((11 + Me.locationsOffset), value)
            End Set
        End Property
        
        ''' <summary>
        ''' Forwards every argument unchanged to CompiledDataContext.GetCompiledDataContextCache and
        ''' returns the CompiledDataContext array it yields.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Stores the offset here and then in the base, so every level of the chain indexes from
        ''' the same point. Without the MyBase call, inherited members of
        ''' Workflow1_TypedDataContext2 would keep indexing from their own offset, 0 after the
        ''' constructors above.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Expression tree for reading CommandsCount, which this class does not declare itself.
        ''' </summary>
        Friend Function __Expr123GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() CommandsCount
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr123Get]() As Integer
            Return CommandsCount
        End Function
        
        ''' <summary>
        ''' Plain assignment. The ValueType wrapper below adds the location syncing around it.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub [__Expr123Set](ByVal value As Integer)
            CommandsCount = value
        End Sub
        
        ''' <summary>
        ''' Refreshes the cached value-type fields before reading, so a CommandsCount held in such a
        ''' field reflects the workflow's current value.
        ''' </summary>
        Public Function ValueType___Expr123Get() As Integer
            Me.GetValueTypeValues()
            Return Me.__Expr123Get
        End Function
        
        ''' <summary>
        ''' Refreshes, assigns, then writes the cached fields back through SetValueTypeValues. If
        ''' CommandsCount is one of those cached fields, dropping the last call would leave the new
        ''' value on this object only, not in the workflow.
        ''' </summary>
        Public Sub ValueType___Expr123Set(ByVal value As Integer)
            Me.GetValueTypeValues()
            Me.__Expr123Set(value)
            Me.SetValueTypeValues()
        End Sub
        
        ''' <summary>
        ''' Shared count set to 12 by Validate and read by the constructors to derive the offset.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' With counting enabled, fewer than 12 references cannot hold this level's slots. With
            ' 14 references the offset is 2, so scriptText must sit at index 13.
            If (validateLocationCount AndAlso (locationReferences.Count < 12)) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 12)
            End If
            ' Recorded before the slot check, so it is stored even if the check fails.
            DBMigration.Workflow1.Workflow1_TypedDataContext8.expectedLocationsCount = 12
            If ((locationReferences(offset+11).Name = "scriptText") _
                        AndAlso (locationReferences(offset+11).Type Is GetType(String))) Then
                ' The enclosing level checks its own lower slots using the same offset.
                Return DBMigration.Workflow1.Workflow1_TypedDataContext2.Validate(locationReferences, false, offset)
            End If
            Return false
        End Function
    End Class
    #End Region
    
    #Region "Workflow1_TypedDataContext8_ForReadOnly"
    ''' <summary>
    ''' Read-only counterpart of Workflow1_TypedDataContext8. scriptText has no setter here, and the
    ''' expressions in this class only read counters and Params properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext8_ForReadOnly
        Inherits DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly
        
        ''' <summary>
        ''' Same offset rule as the read-write class: Count minus the 12 that Validate records. The
        ''' base receives False so it computes nothing by itself.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - DBMigration.Workflow1.Workflow1_TypedDataContext8_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - DBMigration.Workflow1.Workflow1_TypedDataContext8_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' This level's private copy of the offset, set only through SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Same slot as in the read-write class, 11 + locationsOffset, but with no setter, so
        ''' expressions compiled against this context cannot assign scriptText.
        ''' </summary>
        Protected ReadOnly Property scriptText() As String
            Get
                Return CType(Me.GetVariableValue((11 + Me.locationsOffset)),String)
            End Get
        End Property
        
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Stores the offset locally and in the base, so that
        ''' Workflow1_TypedDataContext2_ForReadOnly reads its variables from the same starting
        ''' index.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' The tree is built by hand rather than from a lambda. Through reflection it reads the
        ''' non-public instance fields countChanges and countMissing declared on
        ''' Workflow1_TypedDataContext2_ForReadOnly, adds them with AddChecked so an overflow throws
        ''' instead of wrapping, and compares the sum with 0. It must stay equivalent to
        ''' __Expr102Get.
        ''' </summary>
        Friend Function __Expr102GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = System.Linq.Expressions.Expression.Lambda(Of System.Func(Of Boolean))(System.Linq.Expressions.Expression.GreaterThan(System.Linq.Expressions.Expression.AddChecked(System.Linq.Expressions.Expression.Field(System.Linq.Expressions.Expression.Constant(Me, GetType(Workflow1.Workflow1_TypedDataContext8_ForReadOnly)), GetType(Workflow1.Workflow1_TypedDataContext2_ForReadOnly).GetField("countChanges", (System.Reflection.BindingFlags.GetField Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)))), System.Linq.Expressions.Expression.Field(System.Linq.Expressions.Expression.Constant(Me, GetType(Workflow1.Workflow1_TypedDataContext8_ForReadOnly)), GetType(Workflow1.Workflow1_TypedDataContext2_ForReadOnly).GetField("countMissing", (System.Reflection.BindingFlags.GetField Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance))))), System.Linq.Expressions.Expression.Constant(0, GetType(Integer)), false, Nothing), New System.Linq.Expressions.ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr102Get]() As Boolean
            Return ((countChanges + countMissing) > 0)
        End Function
        
        Public Function ValueType___Expr102Get() As Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr102Get
        End Function
        
        ''' <summary>
        ''' Tree form of reading Params.LogFilePath; __Expr119Get returns the same value directly.
        ''' </summary>
        Friend Function __Expr119GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Params.LogFilePath
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr119Get]() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr119Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr119Get
        End Function
        
        ''' <summary>
        ''' Hand-built tree for Not Params.CreateScript AndAlso (countChanges + countMissing) &gt;
        ''' 0. Params comes from the non-public get_Params getter on
        ''' Workflow1_TypedDataContext1_ForReadOnly, CreateScript from the public getter on
        ''' DBMigration.Parameters, and the counts as in __Expr102GetTree. AndAlso short-circuits,
        ''' so the counts are not read when CreateScript is True.
        ''' </summary>
        Friend Function __Expr120GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = System.Linq.Expressions.Expression.Lambda(Of System.Func(Of Boolean))(System.Linq.Expressions.Expression.AndAlso(System.Linq.Expressions.Expression.Not(System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.[Property](System.Linq.Expressions.Expression.Constant(Me, GetType(Workflow1.Workflow1_TypedDataContext8_ForReadOnly)), GetType(Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params", (System.Reflection.BindingFlags.GetProperty Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)), Nothing, New System.Type(-1) {}, Nothing)), GetType(DBMigration.Parameters).GetMethod("get_CreateScript", New System.Type(-1) {}))), System.Linq.Expressions.Expression.GreaterThan(System.Linq.Expressions.Expression.AddChecked(System.Linq.Expressions.Expression.Field(System.Linq.Expressions.Expression.Constant(Me, GetType(Workflow1.Workflow1_TypedDataContext8_ForReadOnly)), GetType(Workflow1.Workflow1_TypedDataContext2_ForReadOnly).GetField("countChanges", (System.Reflection.BindingFlags.GetField Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)))), System.Linq.Expressions.Expression.Field(System.Linq.Expressions.Expression.Constant(Me, GetType(Workflow1.Workflow1_TypedDataContext8_ForReadOnly)), GetType(Workflow1.Workflow1_TypedDataContext2_ForReadOnly).GetField("countMissing", (System.Reflection.BindingFlags.GetField Or (System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance))))), System.Linq.Expressions.Expression.Constant(0, GetType(Integer)), false, Nothing)), New System.Linq.Expressions.ParameterExpression(-1) {})
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr120Get]() As Boolean
            Return ((Params.CreateScript = false)  _
                        AndAlso ((countChanges + countMissing) > 0))
        End Function
        
        Public Function ValueType___Expr120Get() As Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr120Get
        End Function
        
        ''' <summary>
        ''' Tree form of reading Params.SqlScriptFilePath, kept in step with __Expr121Get.
        ''' </summary>
        Friend Function __Expr121GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Params.SqlScriptFilePath
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr121Get]() As String
            Return Params.SqlScriptFilePath
        End Function
        
        Public Function ValueType___Expr121Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr121Get
        End Function
        
        ''' <summary>
        ''' Tree form of reading Params.CmdTimeout as an Integer, kept in step with __Expr122Get.
        ''' </summary>
        Friend Function __Expr122GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Params.CmdTimeout
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr122Get]() As Integer
            Return Params.CmdTimeout
        End Function
        
        Public Function ValueType___Expr122Get() As Integer
            Me.GetValueTypeValues()
            Return Me.__Expr122Get
        End Function
        
        ''' <summary>
        ''' Reads Params.DBInfo. __Expr157 below yields the same value, but each use in the workflow
        ''' has its own numbered member, so editing one does not affect the other.
        ''' </summary>
        Friend Function __Expr124GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Ixtelix.Data.Info.DatabaseInfo)) = Function() Params.DBInfo
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr124Get]() As Ixtelix.Data.Info.DatabaseInfo
            Return Params.DBInfo
        End Function
        
        Public Function ValueType___Expr124Get() As Ixtelix.Data.Info.DatabaseInfo
            Me.GetValueTypeValues()
            Return Me.__Expr124Get
        End Function
        
        ''' <summary>
        ''' Tree form of reading Params.IsTest, kept in step with __Expr125Get.
        ''' </summary>
        Friend Function __Expr125GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Params.IsTest
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr125Get]() As Boolean
            Return Params.IsTest
        End Function
        
        Public Function ValueType___Expr125Get() As Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr125Get
        End Function
        
        ''' <summary>
        ''' True only when FixRelationData is set and RelNoCheck is not. For example,
        ''' FixRelationData True with RelNoCheck True yields False.
        ''' </summary>
        Friend Function __Expr128GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() (Params.FixRelationData _
                            AndAlso (Params.RelNoCheck = false))
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr128Get]() As Boolean
            Return (Params.FixRelationData _
                        AndAlso (Params.RelNoCheck = false))
        End Function
        
        Public Function ValueType___Expr128Get() As Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr128Get
        End Function
        
        ''' <summary>
        ''' A second, separate expression over Params.DBInfo, with the same result as __Expr124.
        ''' </summary>
        Friend Function __Expr157GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Ixtelix.Data.Info.DatabaseInfo)) = Function() Params.DBInfo
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr157Get]() As Ixtelix.Data.Info.DatabaseInfo
            Return Params.DBInfo
        End Function
        
        Public Function ValueType___Expr157Get() As Ixtelix.Data.Info.DatabaseInfo
            Me.GetValueTypeValues()
            Return Me.__Expr157Get
        End Function
        
        ''' <summary>
        ''' Set to 12 by Validate; the constructors subtract it from the location count.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' With 14 references the offset is 2, and scriptText must be found at index 13.
            If (validateLocationCount AndAlso (locationReferences.Count < 12)) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 12)
            End If
            DBMigration.Workflow1.Workflow1_TypedDataContext8_ForReadOnly.expectedLocationsCount = 12
            If ((locationReferences(offset+11).Name = "scriptText") _
                        AndAlso (locationReferences(offset+11).Type Is GetType(String))) Then
                ' Chains to the read-only level for Workflow1_TypedDataContext2 with the same
                ' offset and with counting off.
                Return DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly.Validate(locationReferences, false, offset)
            End If
            Return false
        End Function
    End Class
    #End Region
    
    #Region "Workflow1_TypedDataContext9"
    ''' <summary>
    ''' Read-write context for the scope that adds tableStructChanged (12), PkStatus (13) and
    ''' UkStatus (14) over Workflow1_TypedDataContext8, for 15 locations in all. PkStatus and
    ''' UkStatus go straight to their locations. tableStructChanged is a cached Boolean field that
    ''' GetValueTypeValues and SetValueTypeValues keep in sync with its location.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext9
        Inherits DBMigration.Workflow1.Workflow1_TypedDataContext8
        
        ''' <summary>
        ''' The offset is Count − 15, so 17 locations give 2. Passing False down stops
        ''' Workflow1_TypedDataContext8 from computing 17 − 12 = 5 on its own, which would move
        ''' scriptText to the wrong slot.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - DBMigration.Workflow1.Workflow1_TypedDataContext9.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Same rule for a list of Location objects.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - DBMigration.Workflow1.Workflow1_TypedDataContext9.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' This level's copy of the offset, which every index in this class is added to.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Cached copy of the Boolean stored at location 12 + locationsOffset. It is only as
        ''' current as the last GetValueTypeValues call, and changes reach the workflow only through
        ''' SetValueTypeValues.
        ''' </summary>
        Protected tableStructChanged As Boolean
        
        ''' <summary>
        ''' PkStatus reads and writes location 13 + locationsOffset directly; Validate checks that
        ''' its type is DiffInfo.
        ''' </summary>
        Protected Property PkStatus() As DBMigration.SqlScriptGenerator.DiffInfo
            Get
                Return CType(Me.GetVariableValue((13 + Me.locationsOffset)),DBMigration.SqlScriptGenerator.DiffInfo)
            End Get
            Set
                Me.SetVariableValue((13 + Me.locationsOffset), value)
            End Set
        End Property
        
        ''' <summary>
        ''' UkStatus uses location 14 + locationsOffset, the last slot of this level.
        ''' </summary>
        Protected Property UkStatus() As DBMigration.SqlScriptGenerator.DiffInfo
            Get
                Return CType(Me.GetVariableValue((14 + Me.locationsOffset)),DBMigration.SqlScriptGenerator.DiffInfo)
            End Get
            Set
                Me.SetVariableValue((14 + Me.locationsOffset), value)
            End Set
        End Property
        
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Propagates the offset to every level so that scriptText and the inherited variables line
        ''' up with this level's slots.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Reads the cached field, so anything that evaluates the direct getter must refresh the
        ''' cache first, as ValueType___Expr75Get does.
        ''' </summary>
        Friend Function __Expr75GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() tableStructChanged
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr75Get]() As Boolean
            Return tableStructChanged
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub [__Expr75Set](ByVal value As Boolean)
            tableStructChanged = value
        End Sub
        
        ''' <summary>
        ''' GetValueTypeValues loads tableStructChanged from its location before the read.
        ''' </summary>
        Public Function ValueType___Expr75Get() As Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr75Get
        End Function
        
        ''' <summary>
        ''' Refresh, assign, write back. The write-back stores tableStructChanged at 12 +
        ''' locationsOffset, and the MyBase call inside SetValueTypeValues lets the base levels
        ''' store their own cached fields too.
        ''' </summary>
        Public Sub ValueType___Expr75Set(ByVal value As Boolean)
            Me.GetValueTypeValues()
            Me.__Expr75Set(value)
            Me.SetValueTypeValues()
        End Sub
        
        ''' <summary>
        ''' UkStatus is backed by a location, so reads and writes reach the workflow at once. The
        ''' ValueType wrappers still refresh and write back the cached fields of every level.
        ''' </summary>
        Friend Function __Expr76GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of DBMigration.SqlScriptGenerator.DiffInfo)) = Function() UkStatus
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr76Get]() As DBMigration.SqlScriptGenerator.DiffInfo
            Return UkStatus
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub [__Expr76Set](ByVal value As DBMigration.SqlScriptGenerator.DiffInfo)
            UkStatus = value
        End Sub
        
        Public Function ValueType___Expr76Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Me.GetValueTypeValues()
            Return Me.__Expr76Get
        End Function
        
        Public Sub ValueType___Expr76Set(ByVal value As DBMigration.SqlScriptGenerator.DiffInfo)
            Me.GetValueTypeValues()
            Me.__Expr76Set(value)
            Me.SetValueTypeValues()
        End Sub
        
        ''' <summary>
        ''' countNoChanges is not declared in this class; these members only read and assign it
        ''' through the inherited member.
        ''' </summary>
        Friend Function __Expr77GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() countNoChanges
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr77Get]() As Integer
            Return countNoChanges
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub [__Expr77Set](ByVal value As Integer)
            countNoChanges = value
        End Sub
        
        Public Function ValueType___Expr77Get() As Integer
            Me.GetValueTypeValues()
            Return Me.__Expr77Get
        End Function
        
        Public Sub ValueType___Expr77Set(ByVal value As Integer)
            Me.GetValueTypeValues()
            Me.__Expr77Set(value)
            Me.SetValueTypeValues()
        End Sub
        
        ''' <summary>
        ''' countMissing is one of the two counters summed in __Expr102Get and __Expr120Get of the
        ''' read-only context.
        ''' </summary>
        Friend Function __Expr80GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() countMissing
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr80Get]() As Integer
            Return countMissing
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub [__Expr80Set](ByVal value As Integer)
            countMissing = value
        End Sub
        
        Public Function ValueType___Expr80Get() As Integer
            Me.GetValueTypeValues()
            Return Me.__Expr80Get
        End Function
        
        ''' <summary>
        ''' After assigning, SetValueTypeValues writes the cached fields back, including any
        ''' base-level copy of countMissing.
        ''' </summary>
        Public Sub ValueType___Expr80Set(ByVal value As Integer)
            Me.GetValueTypeValues()
            Me.__Expr80Set(value)
            Me.SetValueTypeValues()
        End Sub
        
        ''' <summary>
        ''' countChanges is the other counter in that sum; it is not declared in this class.
        ''' </summary>
        Friend Function __Expr81GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() countChanges
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr81Get]() As Integer
            Return countChanges
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub [__Expr81Set](ByVal value As Integer)
            countChanges = value
        End Sub
        
        Public Function ValueType___Expr81Get() As Integer
            Me.GetValueTypeValues()
            Return Me.__Expr81Get
        End Function
        
        Public Sub ValueType___Expr81Set(ByVal value As Integer)
            Me.GetValueTypeValues()
            Me.__Expr81Set(value)
            Me.SetValueTypeValues()
        End Sub
        
        ''' <summary>
        ''' Tree form of reading PkStatus, which goes directly to location 13 + locationsOffset.
        ''' </summary>
        Friend Function __Expr82GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of DBMigration.SqlScriptGenerator.DiffInfo)) = Function() PkStatus
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr82Get]() As DBMigration.SqlScriptGenerator.DiffInfo
            Return PkStatus
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub [__Expr82Set](ByVal value As DBMigration.SqlScriptGenerator.DiffInfo)
            PkStatus = value
        End Sub
        
        Public Function ValueType___Expr82Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Me.GetValueTypeValues()
            Return Me.__Expr82Get
        End Function
        
        ''' <summary>
        ''' Refreshes the cache, sets PkStatus straight into its location, then writes the cached
        ''' fields back so the other members of this level stay consistent.
        ''' </summary>
        Public Sub ValueType___Expr82Set(ByVal value As DBMigration.SqlScriptGenerator.DiffInfo)
            Me.GetValueTypeValues()
            Me.__Expr82Set(value)
            Me.SetValueTypeValues()
        End Sub
        
        ''' <summary>
        ''' Copies this level's cached field from its location, then lets the base levels do the
        ''' same for theirs. Every ValueType___ wrapper calls it before evaluating.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.tableStructChanged = CType(Me.GetVariableValue((12 + Me.locationsOffset)),Boolean)
            MyBase.GetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Writes tableStructChanged back to 12 + locationsOffset before the base levels store
        ''' their own fields. The ValueType setters call it last.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue((12 + Me.locationsOffset), Me.tableStructChanged)
            MyBase.SetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Shared count, set to 15 by Validate.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Checks this level's three slots out of index order, 13 and 14 first and then 12, and any
        ''' mismatch returns False before the base is asked. With 17 references the offset is 2:
        ''' PkStatus sits at 15, UkStatus at 16 and tableStructChanged at 14, and then
        ''' Workflow1_TypedDataContext8 checks scriptText at 13.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 15)) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 15)
            End If
            DBMigration.Workflow1.Workflow1_TypedDataContext9.expectedLocationsCount = 15
            ' The empty Then branch lets a match fall through to the next check; only a mismatch
            ' reaches Else and returns False.
            If ((locationReferences(offset+13).Name = "PkStatus") _
                        AndAlso (locationReferences(offset+13).Type Is GetType(DBMigration.SqlScriptGenerator.DiffInfo))) Then
            Else
                Return false
            End If
            If ((locationReferences(offset+14).Name = "UkStatus") _
                        AndAlso (locationReferences(offset+14).Type Is GetType(DBMigration.SqlScriptGenerator.DiffInfo))) Then
            Else
                Return false
            End If
            If ((locationReferences(offset+12).Name = "tableStructChanged") _
                        AndAlso (locationReferences(offset+12).Type Is GetType(Boolean))) Then
                ' Hands the same offset to the level that holds scriptText, with counting off.
                Return DBMigration.Workflow1.Workflow1_TypedDataContext8.Validate(locationReferences, false, offset)
            End If
            Return false
        End Function
    End Class
    #End Region
    
    #Region "Workflow1_TypedDataContext9_ForReadOnly"
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Partial Private Class Workflow1_TypedDataContext9_ForReadOnly
        Inherits DBMigration.Workflow1.Workflow1_TypedDataContext8_ForReadOnly
        
        ''' <summary>
        ''' The offset uses this class's own expectedLocationsCount. While that field is still 0,
        ''' the offset equals the whole location count.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - DBMigration.Workflow1.Workflow1_TypedDataContext9_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - DBMigration.Workflow1.Workflow1_TypedDataContext9_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' No offset is computed here, so locationsOffset stays 0 until SetLocationsOffset is
        ''' called.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Private offset for this level, kept equal to the base levels' copies by
        ''' SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer
        
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' This field is separate from the one on Workflow1_TypedDataContext9, because the
        ''' read-only chain inherits from Workflow1_TypedDataContext8_ForReadOnly instead.
        ''' </summary>
        Protected tableStructChanged As Boolean
        
        ''' <summary>
        ''' Getter only, reading location 13 + locationsOffset, the same slot as the read-write
        ''' PkStatus.
        ''' </summary>
        Protected ReadOnly Property PkStatus() As DBMigration.SqlScriptGenerator.DiffInfo
            Get
                Return CType(Me.GetVariableValue((13 + Me.locationsOffset)),DBMigration.SqlScriptGenerator.DiffInfo)
            End Get
        End Property
        
        ''' <summary>
        ''' Getter only, reading location 14 + locationsOffset.
        ''' </summary>
        Protected ReadOnly Property UkStatus() As DBMigration.SqlScriptGenerator.DiffInfo
            Get
                Return CType(Me.GetVariableValue((14 + Me.locationsOffset)),DBMigration.SqlScriptGenerator.DiffInfo)
            End Get
        End Property
        
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Pushes the offset down through Workflow1_TypedDataContext8_ForReadOnly so that
        ''' scriptText and the counters resolve against the same list position.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Tree form of reading Params.LogFilePath for this scope.
        ''' </summary>
        Friend Function __Expr71GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Params.LogFilePath
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr71Get]() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr71Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr71Get
        End Function
        
        ''' <summary>
        ''' InfoText is reached through the type name, not through an instance, so the result
        ''' depends on no location of this context and the refresh in the ValueType wrapper has no
        ''' effect on it.
        ''' </summary>
        Friend Function __Expr72GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() DBMigration.SqlScriptGenerator.ShemaDiffList.InfoText
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr72Get]() As String
            Return DBMigration.SqlScriptGenerator.ShemaDiffList.InfoText
        End Function
        
        Public Function ValueType___Expr72Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr72Get
        End Function
        
        ''' <summary>
        ''' A separate expression over Params.LogFilePath, with the same result as __Expr71.
        ''' </summary>
        Friend Function __Expr73GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Params.LogFilePath
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr73Get]() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr73Get() As String
            Me.GetValueTypeValues()
            Return Me.__Expr73Get
        End Function
        
        ''' <summary>
        ''' Tree form of reading newVersion as a DBVersion; __Expr74Get returns it directly.
        ''' </summary>
        Friend Function __Expr74GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() newVersion
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function [__Expr74Get]() As Entity.DBShema.DBVersion
            Return newVersion
        End Function
        
        Public Function ValueType___Expr74Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues()
            Return Me.__Expr74Get
        End Function
        
        ''' <summary>
        ''' Tree form of reading oldVersion as a DBVersion, passed through RewriteExpressionTree
        ''' like the others.
        ''' </summary>
        Friend Function __Expr78GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() oldVersion
            Return Me.RewriteExpressionTree(expressionTree)
        End Function
        
    End Class
    #End Region
    
End Class
