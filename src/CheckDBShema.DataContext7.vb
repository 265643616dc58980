' Typed data contexts for a workflow activity whose expressions read a location named tmpLog of
' type String, the sixteenth of the locations they expect, alongside values inherited from the
' parent contexts. Each class's shared Validate checks the shape of the location list and records
' the expected count of 16. The read-only context's constructors use that count to derive an
' offset from the real location count and push it down the inheritance chain. Each expression
' comes as a trio: an expression-tree builder, a direct getter, and a getter that first runs
' GetValueTypeValues.
Imports System.Activities
Imports Ixtelix.Data.DBShema
Imports Entity.DBShema
Imports Ixtelix.Data.Info
Imports Ixtelix.Core
Imports Ixtelix.Data.Core

Partial Public Class CheckDBShema
    Inherits System.Activities.Activity

    Partial Private Class CheckDBShema_TypedDataContext7
        Inherits CheckDBShema_TypedDataContext4

        ''' <summary>
        ''' In counting mode, fewer than 16 references fail at once. Otherwise the offset is the
        ''' number of extra leading references: 20 references give offset 4, so tmpLog must sit at
        ''' index 19. The parent validator receives False so it reuses this offset rather than
        ''' deriving one from its own expected count.
        ''' </summary>
        Public Overloads Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If ((validateLocationCount AndAlso (locationReferences.Count < 16))) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 16)
            End If
            ' This is shared state that the constructors of this class read to compute the same
            ' offset. It stays 0 until Validate has run.
            expectedLocationsCount = 16
            ' Index offset+15 is the last of the 16 expected slots, and both the name and the
            ' exact type must match or the list is rejected.
            If ((locationReferences(((offset + 15))).Name <> "tmpLog") OrElse (locationReferences(((offset + 15))).Type <> GetType(String))) Then
                Return false
            End If
            Return CheckDBShema_TypedDataContext4.Validate(locationReferences, false, offset)
        End Function

        ''' <summary>
        ''' Written only by this class's Validate; the read-only class keeps a separate copy of its
        ''' own.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
    End Class

    <System.CodeDom.Compiler.GeneratedCode("System.Activities", "4.0.0.0"), _
     System.ComponentModel.Browsable(False), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Class CheckDBShema_TypedDataContext7_ForReadOnly
        Inherits CheckDBShema_TypedDataContext4_ForReadOnly

        ''' <summary>
        ''' Count of locations before this context's own; added to 15 to reach tmpLog. It stays 0
        ''' when the constructor taking only location references is used.
        ''' </summary>
        Private locationsOffset As Integer

        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            ' The base gets False so it computes no offset of its own; this class computes it once
            ' and forwards it through SetLocationsOffset.
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                ' For example, 18 locations minus the expected 16 give an offset of 2.
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            ' Same pattern as the constructor above, but built from resolved locations rather than
            ' references.
            MyBase.New(locations, false)
            If computelocationsOffset Then
                SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub


        ''' <summary>
        ''' With offset 2 this reads variable slot 17.
        ''' </summary>
        Protected ReadOnly Property tmpLog() As String
            Get
                Return CType(Me.GetVariableValue((15 + Me.locationsOffset)),String)
            End Get
        End Property

        ''' <summary>
        ''' Passes every argument unchanged to CompiledDataContext.GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Keeps the offset here and hands it to the base so inherited members shift their indexes
        ''' by the same amount.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        Friend Function __Expr47GetTree() As System.Linq.Expressions.Expression
            ' Same computation as __Expr47Get in tree form, passed through the inherited
            ' RewriteExpressionTree.
            Dim exprTree As System.Linq.Expressions.Expression(Of Func(Of Integer)) = Function() Me.CountNoChanges + 1
            Return RewriteExpressionTree(exprTree)
        End Function

        <System.Diagnostics.DebuggerHidden()> _
        Public Function __Expr47Get() As  Integer
            Return CountNoChanges + 1
        End Function

        ''' <summary>
        ''' Runs the inherited GetValueTypeValues before evaluating; otherwise identical to
        ''' __Expr47Get. Every ValueType_ getter below follows this pattern.
        ''' </summary>
        Public Function ValueType___Expr47Get() As Integer
            GetValueTypeValues()
            Return __Expr47Get()
        End Function
        Friend Function __Expr49GetTree() As System.Linq.Expressions.Expression
            Dim exprTree As System.Linq.Expressions.Expression(Of Func(Of String)) = Function() Utilities.ToLen(newTbl.Name, 40) & " keine Änderung"
            Return RewriteExpressionTree(exprTree)
        End Function

        <System.Diagnostics.DebuggerHidden()> _
        Public Function __Expr49Get() As  String
            ' The table name goes through Utilities.ToLen with 40, then the fixed text " keine
            ' Änderung" is appended.
            Return Utilities.ToLen(newTbl.Name, 40) & " keine Änderung"
        End Function

        Public Function ValueType___Expr49Get() As String
            GetValueTypeValues()
            Return __Expr49Get()
        End Function
        Friend Function __Expr51GetTree() As System.Linq.Expressions.Expression
            Dim exprTree As System.Linq.Expressions.Expression(Of Func(Of Table)) = Function() Me.newTbl
            Return RewriteExpressionTree(exprTree)
        End Function

        <System.Diagnostics.DebuggerHidden()> _
        Public Function __Expr51Get() As  Table
            ' Returns the inherited newTbl value unchanged.
            Return newTbl
        End Function

        Public Function ValueType___Expr51Get() As Table
            GetValueTypeValues()
            Return __Expr51Get()
        End Function
        Friend Function __Expr52GetTree() As System.Linq.Expressions.Expression
            Dim exprTree As System.Linq.Expressions.Expression(Of Func(Of String)) = Function() Me.tmpLog
            Return RewriteExpressionTree(exprTree)
        End Function

        <System.Diagnostics.DebuggerHidden()> _
        Public Function __Expr52Get() As  String
            ' Goes through the tmpLog property, so the current locations offset applies.
            Return tmpLog
        End Function

        Public Function ValueType___Expr52Get() As String
            GetValueTypeValues()
            Return __Expr52Get()
        End Function
        Friend Function __Expr53GetTree() As System.Linq.Expressions.Expression
            Dim exprTree As System.Linq.Expressions.Expression(Of Func(Of Table)) = Function() Me.oldTbl
            Return RewriteExpressionTree(exprTree)
        End Function

        <System.Diagnostics.DebuggerHidden()> _
        Public Function __Expr53Get() As  Table
            ' Returns the inherited oldTbl value unchanged.
            Return oldTbl
        End Function

        Public Function ValueType___Expr53Get() As Table
            GetValueTypeValues()
            Return __Expr53Get()
        End Function

        ''' <summary>
        ''' Same checks as the nested class's validator, but it delegates to the read-only parent.
        ''' It also sets this class's own expectedLocationsCount, which the constructors above
        ''' subtract.
        ''' </summary>
        Public Overloads Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If ((validateLocationCount AndAlso (locationReferences.Count < 16))) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 16)
            End If
            expectedLocationsCount = 16
            If ((locationReferences(((offset + 15))).Name <> "tmpLog") OrElse (locationReferences(((offset + 15))).Type <> GetType(String))) Then
                Return false
            End If
            Return CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locationReferences, false, offset)
        End Function

        Private Shared expectedLocationsCount As Integer
    End Class

End Class
