' Supplies compiled forms of the RunSqlScript activity's expressions: a dispatcher from expression
' id to data context, plus a chain of typed data-context classes that map named workflow variables
' to slots in a location list. GetExpressionTreeForExpression picks a data context for each
' expression id, builds it from the caller's LocationReference list, and asks it for a LINQ
' expression tree. The contexts form two parallel inheritance chains, a writable one and a
' ForReadOnly one. Each level exposes the variables it adds at fixed indexes added to a shared
' locationsOffset. Validate sets the Shared expected count that the offset-computing constructors
' subtract from the list length, so it has to have run for a class before those constructors.
' Value-type variables are copied into fields by GetValueTypeValues before an expression runs and,
' in writable contexts, written back by SetValueTypeValues after a setter.
Partial Public Class RunSqlScript
    Inherits System.Activities.Activity
    Implements ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot

''' <summary>
''' Returns the expression tree for an expression id by testing the ids 0 through 57 in order. Each
''' match constructs a new data context from locationReferences with the reference-only constructor,
''' which takes no activity context, and calls that context's matching __ExprNGetTree. ForReadOnly
''' contexts expose variables without setters, so the ids routed there can only read them. Ids such
''' as 2, 5, 7 and 9 go to RunSqlScript_TypedDataContext2, which also carries setters. For example,
''' id 7 builds a RunSqlScript_TypedDataContext2 and returns the tree for execScr.DBInfo.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
 System.ComponentModel.BrowsableAttribute(false), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overloads Function GetExpressionTreeForExpression(ByVal expressionId As Integer, ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference)) As Global.System.Linq.Expressions.Expression Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.GetExpressionTreeForExpression
    If (expressionId = 0) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr0GetTree
    End If
    If (expressionId = 1) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr1GetTree
    End If
    If (expressionId = 2) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr2GetTree
    End If
    If (expressionId = 3) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr3GetTree
    End If
    If (expressionId = 4) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr4GetTree
    End If
    If (expressionId = 5) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr5GetTree
    End If
    If (expressionId = 6) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr6GetTree
    End If
    If (expressionId = 7) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr7GetTree
    End If
    If (expressionId = 8) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr8GetTree
    End If
    If (expressionId = 9) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr9GetTree
    End If
    If (expressionId = 10) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr10GetTree
    End If
    If (expressionId = 11) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr11GetTree
    End If
    If (expressionId = 12) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr12GetTree
    End If
    If (expressionId = 13) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr13GetTree
    End If
    If (expressionId = 14) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr14GetTree
    End If
    If (expressionId = 15) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr15GetTree
    End If
    If (expressionId = 16) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr16GetTree
    End If
    If (expressionId = 17) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr17GetTree
    End If
    If (expressionId = 18) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr18GetTree
    End If
    If (expressionId = 19) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr19GetTree
    End If
    If (expressionId = 20) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr20GetTree
    End If
    If (expressionId = 21) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr21GetTree
    End If
    ' From id 22 the context classes change: ids 22 through 43 mostly use the TypedDataContext4
    ' pair, while 22 uses context 3 and 32 uses context 5.
    If (expressionId = 22) Then
        Return (New RunSqlScript_TypedDataContext3_ForReadOnly(locationReferences)).__Expr22GetTree
    End If
    If (expressionId = 23) Then
        Return (New RunSqlScript_TypedDataContext4(locationReferences)).__Expr23GetTree
    End If
    If (expressionId = 24) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr24GetTree
    End If
    If (expressionId = 25) Then
        Return (New RunSqlScript_TypedDataContext4(locationReferences)).__Expr25GetTree
    End If
    If (expressionId = 26) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr26GetTree
    End If
    If (expressionId = 27) Then
        Return (New RunSqlScript_TypedDataContext4(locationReferences)).__Expr27GetTree
    End If
    If (expressionId = 28) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr28GetTree
    End If
    If (expressionId = 29) Then
        Return (New RunSqlScript_TypedDataContext4(locationReferences)).__Expr29GetTree
    End If
    If (expressionId = 30) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr30GetTree
    End If
    If (expressionId = 31) Then
        Return (New RunSqlScript_TypedDataContext4(locationReferences)).__Expr31GetTree
    End If
    If (expressionId = 32) Then
        Return (New RunSqlScript_TypedDataContext5_ForReadOnly(locationReferences)).__Expr32GetTree
    End If
    If (expressionId = 33) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr33GetTree
    End If
    If (expressionId = 34) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr34GetTree
    End If
    If (expressionId = 35) Then
        Return (New RunSqlScript_TypedDataContext4(locationReferences)).__Expr35GetTree
    End If
    If (expressionId = 36) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr36GetTree
    End If
    If (expressionId = 37) Then
        Return (New RunSqlScript_TypedDataContext4(locationReferences)).__Expr37GetTree
    End If
    If (expressionId = 38) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr38GetTree
    End If
    If (expressionId = 39) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr39GetTree
    End If
    If (expressionId = 40) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr40GetTree
    End If
    If (expressionId = 41) Then
        Return (New RunSqlScript_TypedDataContext4(locationReferences)).__Expr41GetTree
    End If
    If (expressionId = 42) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr42GetTree
    End If
    If (expressionId = 43) Then
        Return (New RunSqlScript_TypedDataContext4_ForReadOnly(locationReferences)).__Expr43GetTree
    End If
    ' Ids 44 through 57 go back to the TypedDataContext2 pair, with 48, 52 and 56 on the writable
    ' class.
    If (expressionId = 44) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr44GetTree
    End If
    If (expressionId = 45) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr45GetTree
    End If
    If (expressionId = 46) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr46GetTree
    End If
    If (expressionId = 47) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr47GetTree
    End If
    If (expressionId = 48) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr48GetTree
    End If
    If (expressionId = 49) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr49GetTree
    End If
    If (expressionId = 50) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr50GetTree
    End If
    If (expressionId = 51) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr51GetTree
    End If
    If (expressionId = 52) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr52GetTree
    End If
    If (expressionId = 53) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr53GetTree
    End If
    If (expressionId = 54) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr54GetTree
    End If
    If (expressionId = 55) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr55GetTree
    End If
    If (expressionId = 56) Then
        Return (New RunSqlScript_TypedDataContext2(locationReferences)).__Expr56GetTree
    End If
    If (expressionId = 57) Then
        Return (New RunSqlScript_TypedDataContext2_ForReadOnly(locationReferences)).__Expr57GetTree
    End If
    ' An id outside 0 to 57 falls through to Nothing rather than raising an error, so callers
    ' receive a null tree for unknown ids.
    Return Nothing
End Function

''' <summary>
''' Root of the writable context chain. It declares no variables of its own and holds only the
''' offset bookkeeping and pass-through helpers that the derived levels build on.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
 System.ComponentModel.BrowsableAttribute(false), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
Private Class RunSqlScript_TypedDataContext0
    Inherits Global.System.Activities.XamlIntegration.CompiledDataContext

    ''' <summary>
    ''' Index of this level's first slot in the location list. It stays 0 until SetLocationsOffset
    ''' runs, either from this class's constructors or forwarded from a derived level.
    ''' </summary>
    Private locationsOffset As Integer

    ''' <summary>
    ''' Number of locations this level expects at the end of the list. Validate sets it to 0, and
    ''' because it is Shared it holds one value for all instances of this class.
    ''' </summary>
    Private Shared expectedLocationsCount As Integer

    ''' <summary>
    ''' Runtime constructor. When computelocationsOffset is True, the offset is the list length
    ''' minus expectedLocationsCount, so with 0 expected the offset equals the full count. Derived
    ''' classes pass False here and compute the offset from their own expected count instead.
    ''' </summary>
    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
        MyBase.New(locations, activityContext)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext0.expectedLocationsCount))
        End If
    End Sub

    ''' <summary>
    ''' Applies the same offset rule as the constructor above, but takes a list of resolved Location
    ''' objects instead of references.
    ''' </summary>
    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
        MyBase.New(locations)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext0.expectedLocationsCount))
        End If
    End Sub

    ''' <summary>
    ''' Reference-only constructor, used by the dispatcher when only an expression tree is needed.
    ''' No offset is computed, so locationsOffset stays 0.
    ''' </summary>
    Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
        MyBase.New(locationReferences)
    End Sub

    ''' <summary>
    ''' Passes straight through to CompiledDataContext.GetDataContextActivities and is exposed as
    ''' Friend Shared so code in the containing activity can reach it.
    ''' </summary>
    Friend Shared Function GetDataContextActivitiesHelper(ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean) As Object
        Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetDataContextActivities(compiledRoot, forImplementation)
    End Function

    ''' <summary>
    ''' Passes every argument unchanged to CompiledDataContext.GetCompiledDataContextCache and
    ''' returns its array.
    ''' </summary>
    Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
        Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
    End Function

    ''' <summary>
    ''' Records the offset at this level. Derived levels call it through MyBase after storing their
    ''' own copy, so the private field at each level ends up with the same value.
    ''' </summary>
    Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
        Me.locationsOffset = locationsOffsetValue
    End Sub

    ''' <summary>
    ''' Last step of the Validate chain. Derived levels call it with validateLocationCount False
    ''' after checking their own slots, so the count test is skipped; it resets
    ''' expectedLocationsCount to 0 and succeeds.
    ''' </summary>
    Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
        If ((validateLocationCount _
                    AndAlso (locationReferences.Count < 0))) Then
            Return false
        End If
        ' A root that expects no locations makes the constructor offset equal to the whole list
        ' length when it computes one itself.
        RunSqlScript_TypedDataContext0.expectedLocationsCount = 0
        Return true
    End Function
End Class

''' <summary>
''' Read-only counterpart of the root context with identical behavior. It heads the chain whose
''' levels expose variables only through ReadOnly properties.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
 System.ComponentModel.BrowsableAttribute(false), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
Private Class RunSqlScript_TypedDataContext0_ForReadOnly
    Inherits Global.System.Activities.XamlIntegration.CompiledDataContext

    Private locationsOffset As Integer

    ''' <summary>
    ''' A separate Shared field from the writable root's, so validating one chain does not set the
    ''' other's expected count.
    ''' </summary>
    Private Shared expectedLocationsCount As Integer

    ''' <summary>
    ''' Mirrors the writable root: the offset is the list length minus this class's own Shared
    ''' expected count, which its Validate sets to 0.
    ''' </summary>
    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
        MyBase.New(locations, activityContext)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext0_ForReadOnly.expectedLocationsCount))
        End If
    End Sub

    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
        MyBase.New(locations)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext0_ForReadOnly.expectedLocationsCount))
        End If
    End Sub

    Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
        MyBase.New(locationReferences)
    End Sub

    Friend Shared Function GetDataContextActivitiesHelper(ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean) As Object
        Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetDataContextActivities(compiledRoot, forImplementation)
    End Function

    Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
        Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
    End Function

    Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
        Me.locationsOffset = locationsOffsetValue
    End Sub

    ''' <summary>
    ''' Resets only this class's expected count and succeeds. Derived read-only levels call it with
    ''' False, so the count test does not apply.
    ''' </summary>
    Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
        If ((validateLocationCount _
                    AndAlso (locationReferences.Count < 0))) Then
            Return false
        End If
        RunSqlScript_TypedDataContext0_ForReadOnly.expectedLocationsCount = 0
        Return true
    End Function
End Class

''' <summary>
''' First level that holds named variables, in six slots. Reference-type variables are read on
''' demand through properties, while the value types CmdTimeout, CommandsCount and IsTest are kept
''' in fields.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
 System.ComponentModel.BrowsableAttribute(false), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
Private Class RunSqlScript_TypedDataContext1
    Inherits RunSqlScript_TypedDataContext0

    ''' <summary>
    ''' Shadows the base field of the same name. SetLocationsOffset keeps this field and the base
    ''' field in step.
    ''' </summary>
    Private locationsOffset As Integer

    ''' <summary>
    ''' Validate sets this to 6. The constructors subtract it from the list length to find where
    ''' this level's six slots begin.
    ''' </summary>
    Private Shared expectedLocationsCount As Integer

    ''' <summary>
    ''' Snapshot of slot 1 + offset. GetValueTypeValues fills it and SetValueTypeValues writes it
    ''' back, so a change to it is lost unless the write-back runs.
    ''' </summary>
    Protected CmdTimeout As Integer

    ''' <summary>
    ''' Snapshot of slot 2 + offset, kept in step with the location list by the same pair of
    ''' methods.
    ''' </summary>
    Protected CommandsCount As Integer

    ''' <summary>
    ''' Snapshot of slot 4 + offset, kept in step with the location list by the same pair of
    ''' methods.
    ''' </summary>
    Protected IsTest As Boolean

    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
        ' Passes False so the base does not compute an offset from its own expected count. This
        ' class computes the offset below and pushes it down through SetLocationsOffset.
        MyBase.New(locations, activityContext, false)
        If computelocationsOffset Then
            ' Example: with 8 locations and expectedLocationsCount 6, the offset is 2, so
            ' ScriptFilePath is read from index 2 and ScriptText from index 7.
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext1.expectedLocationsCount))
        End If
    End Sub

    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
        MyBase.New(locations, false)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext1.expectedLocationsCount))
        End If
    End Sub

    Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
        MyBase.New(locationReferences)
    End Sub

    ''' <summary>
    ''' Reads and writes slot 0 + offset directly in the location list, so unlike the value-type
    ''' variables there is no field to synchronize.
    ''' </summary>
    Protected Property ScriptFilePath As String
        Get
            Return CType(Me.GetVariableValue((0 _
                            + Me.locationsOffset)),String)
        End Get
        Set
            Me.SetVariableValue((0 _
                            + Me.locationsOffset), value)
        End Set
    End Property

    ''' <summary>
    ''' Slot 3 + offset. The slot order is 0 ScriptFilePath, 1 CmdTimeout, 2 CommandsCount, 3
    ''' DBInfo, 4 IsTest, 5 ScriptText, and it must match what Validate checks.
    ''' </summary>
    Protected Property DBInfo As Global.Ixtelix.Data.Info.DatabaseInfo
        Get
            Return CType(Me.GetVariableValue((3 _
                            + Me.locationsOffset)),Global.Ixtelix.Data.Info.DatabaseInfo)
        End Get
        Set
            Me.SetVariableValue((3 _
                            + Me.locationsOffset), value)
        End Set
    End Property

    Protected Property ScriptText As String
        Get
            Return CType(Me.GetVariableValue((5 _
                            + Me.locationsOffset)),String)
        End Get
        Set
            Me.SetVariableValue((5 _
                            + Me.locationsOffset), value)
        End Set
    End Property

    ''' <summary>
    ''' Same pass-through as the root's cache helper, repeated at this level.
    ''' </summary>
    Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
        Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
    End Function

    ''' <summary>
    ''' Stores the offset in this level's shadowing field, then forwards it so the root's field
    ''' matches. Because the method is Shadows, a call made inside the base class reaches only the
    ''' base version, which is why derived constructors call it themselves.
    ''' </summary>
    Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
        Me.locationsOffset = locationsOffsetValue
        MyBase.SetLocationsOffset(Me.locationsOffset)
    End Sub

    ''' <summary>
    ''' Copies the three value-type slots into fields before an expression is evaluated, then lets
    ''' the base level do the same for its own variables.
    ''' </summary>
    Protected Overrides Sub GetValueTypeValues()
        Me.CmdTimeout = CType(Me.GetVariableValue((1 _
                            + Me.locationsOffset)),Integer)
        Me.CommandsCount = CType(Me.GetVariableValue((2 _
                            + Me.locationsOffset)),Integer)
        Me.IsTest = CType(Me.GetVariableValue((4 _
                            + Me.locationsOffset)),Boolean)
        MyBase.GetValueTypeValues
    End Sub

    ''' <summary>
    ''' Writes the three fields back into their slots after a setter has run, so an assignment to
    ''' CmdTimeout, CommandsCount or IsTest reaches the workflow variable. The base call follows for
    ''' the base level's own values.
    ''' </summary>
    Protected Overrides Sub SetValueTypeValues()
        Me.SetVariableValue((1 _
                        + Me.locationsOffset), Me.CmdTimeout)
        Me.SetVariableValue((2 _
                        + Me.locationsOffset), Me.CommandsCount)
        Me.SetVariableValue((4 _
                        + Me.locationsOffset), Me.IsTest)
        MyBase.SetValueTypeValues
    End Sub

    ''' <summary>
    ''' Checks that the location references carry this level's six variables with the expected names
    ''' and types, then hands the same offset to the root's Validate.
    ''' </summary>
    Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
        If ((validateLocationCount _
                    AndAlso (locationReferences.Count < 6))) Then
            Return false
        End If
        If validateLocationCount Then
            ' When counting, this level's variables are taken to be the last six references.
            ' Example: 9 references give offset 3, so ScriptFilePath must be at index 3,
            ' CmdTimeout at 4 and ScriptText at 8.
            offset = (locationReferences.Count - 6)
        End If
        ' The expected count is recorded before the name and type tests, so it is set even when a
        ' later check fails.
        RunSqlScript_TypedDataContext1.expectedLocationsCount = 6
        ' Each slot must match both its name and its exact type. Is GetType compares Type
        ' identity, so a variable declared with a derived type does not pass.
        If ((Not (locationReferences(offset+0).Name = "ScriptFilePath") _
                    OrElse Not (locationReferences(offset+0).Type Is GetType(String)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+3).Name = "DBInfo") _
                    OrElse Not (locationReferences(offset+3).Type Is GetType(Global.Ixtelix.Data.Info.DatabaseInfo)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+5).Name = "ScriptText") _
                    OrElse Not (locationReferences(offset+5).Type Is GetType(String)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+1).Name = "CmdTimeout") _
                    OrElse Not (locationReferences(offset+1).Type Is GetType(Integer)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+2).Name = "CommandsCount") _
                    OrElse Not (locationReferences(offset+2).Type Is GetType(Integer)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+4).Name = "IsTest") _
                    OrElse Not (locationReferences(offset+4).Type Is GetType(Boolean)))) Then
            Return false
        End If
        ' Passes False so the root does not recount the list, and returns the root's result as the
        ' overall answer.
        Return RunSqlScript_TypedDataContext0.Validate(locationReferences, false, offset)
    End Function
End Class

''' <summary>
''' Read-only twin of level 1. It has the same slots and value-type fields, but its properties have
''' no setters and it has no SetValueTypeValues override, so nothing is written back to the
''' locations.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
 System.ComponentModel.BrowsableAttribute(false), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
Private Class RunSqlScript_TypedDataContext1_ForReadOnly
    Inherits RunSqlScript_TypedDataContext0_ForReadOnly

    Private locationsOffset As Integer

    Private Shared expectedLocationsCount As Integer

    Protected CmdTimeout As Integer

    Protected CommandsCount As Integer

    Protected IsTest As Boolean

    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
        ' Passes False for the same reason as the writable level: the offset is computed once here
        ' and pushed down.
        MyBase.New(locations, activityContext, false)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext1_ForReadOnly.expectedLocationsCount))
        End If
    End Sub

    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
        MyBase.New(locations, false)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext1_ForReadOnly.expectedLocationsCount))
        End If
    End Sub

    Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
        MyBase.New(locationReferences)
    End Sub

    ''' <summary>
    ''' Reads slot 0 + offset straight from the location list. With no setter, expressions on this
    ''' context cannot assign it.
    ''' </summary>
    Protected ReadOnly Property ScriptFilePath As String
        Get
            Return CType(Me.GetVariableValue((0 _
                            + Me.locationsOffset)),String)
        End Get
    End Property

    Protected ReadOnly Property DBInfo As Global.Ixtelix.Data.Info.DatabaseInfo
        Get
            Return CType(Me.GetVariableValue((3 _
                            + Me.locationsOffset)),Global.Ixtelix.Data.Info.DatabaseInfo)
        End Get
    End Property

    Protected ReadOnly Property ScriptText As String
        Get
            Return CType(Me.GetVariableValue((5 _
                            + Me.locationsOffset)),String)
        End Get
    End Property

    Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
        Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
    End Function

    Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
        Me.locationsOffset = locationsOffsetValue
        MyBase.SetLocationsOffset(Me.locationsOffset)
    End Sub

    ''' <summary>
    ''' Takes the same snapshot of slots 1, 2 and 4 as the writable level. Here the fields are only
    ''' read by expressions.
    ''' </summary>
    Protected Overrides Sub GetValueTypeValues()
        Me.CmdTimeout = CType(Me.GetVariableValue((1 _
                            + Me.locationsOffset)),Integer)
        Me.CommandsCount = CType(Me.GetVariableValue((2 _
                            + Me.locationsOffset)),Integer)
        Me.IsTest = CType(Me.GetVariableValue((4 _
                            + Me.locationsOffset)),Boolean)
        MyBase.GetValueTypeValues
    End Sub

    ''' <summary>
    ''' Runs the same six name and type checks as the writable level, against this class's own
    ''' Shared expected count.
    ''' </summary>
    Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
        If ((validateLocationCount _
                    AndAlso (locationReferences.Count < 6))) Then
            Return false
        End If
        If validateLocationCount Then
            offset = (locationReferences.Count - 6)
        End If
        RunSqlScript_TypedDataContext1_ForReadOnly.expectedLocationsCount = 6
        If ((Not (locationReferences(offset+0).Name = "ScriptFilePath") _
                    OrElse Not (locationReferences(offset+0).Type Is GetType(String)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+3).Name = "DBInfo") _
                    OrElse Not (locationReferences(offset+3).Type Is GetType(Global.Ixtelix.Data.Info.DatabaseInfo)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+5).Name = "ScriptText") _
                    OrElse Not (locationReferences(offset+5).Type Is GetType(String)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+1).Name = "CmdTimeout") _
                    OrElse Not (locationReferences(offset+1).Type Is GetType(Integer)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+2).Name = "CommandsCount") _
                    OrElse Not (locationReferences(offset+2).Type Is GetType(Integer)))) Then
            Return false
        End If
        If ((Not (locationReferences(offset+4).Name = "IsTest") _
                    OrElse Not (locationReferences(offset+4).Type Is GetType(Boolean)))) Then
            Return false
        End If
        ' Delegates to the read-only root with False, keeping the two chains' Shared counts apart.
        Return RunSqlScript_TypedDataContext0_ForReadOnly.Validate(locationReferences, false, offset)
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
 System.ComponentModel.BrowsableAttribute(false), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
Partial Private Class RunSqlScript_TypedDataContext2
    Inherits RunSqlScript_TypedDataContext1

    ''' <summary>
    ''' Level 2 of the writable chain adds execScr and tmpText at slots 6 and 7 past the offset.
    ''' Like its bases, this constructor passes False upward and computes the offset itself.
    ''' </summary>
    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
        MyBase.New(locations, activityContext, false)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext2.expectedLocationsCount))
        End If
    End Sub

    Public Sub New(ByVal locations As System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
        MyBase.New(locations, false)
        If computelocationsOffset Then
            Me.SetLocationsOffset((locations.Count - RunSqlScript_TypedDataContext2.expectedLocationsCount))
        End If
    End Sub

    Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
        MyBase.New(locationReferences)
    End Sub

    ''' <summary>
    ''' The object whose members expressions 2, 5, 7 and 9 read and assign. Setting this property
    ''' replaces the variable itself, while those expressions change members on the instance it
    ''' holds.
    ''' </summary>
    Protected Property execScr As Global.DBMigration.SqlScriptGenerator.ExecuteSqlScript
        Get
            Return CType(Me.GetVariableValue((6 _
                            + Me.locationsOffset)),Global.DBMigration.SqlScriptGenerator.ExecuteSqlScript)
        End Get
        Set
            Me.SetVariableValue((6 _
                            + Me.locationsOffset), value)
        End Set
    End Property

    ''' <summary>
    ''' String variable at slot 7 + offset, read and written directly in the location list with no
    ''' field snapshot.
    ''' </summary>
    Protected Property tmpText As String
        Get
            Return CType(Me.GetVariableValue((7 _
                            + Me.locationsOffset)),String)
        End Get
        Set
            Me.SetVariableValue((7 _
                            + Me.locationsOffset), value)
        End Set
    End Property

    Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
        Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
    End Function

    ''' <summary>
    ''' Stores the offset and forwards it down so that levels 1 and 0 index their slots from the
    ''' same base.
    ''' </summary>
    Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
        Me.locationsOffset = locationsOffsetValue
        MyBase.SetLocationsOffset(Me.locationsOffset)
    End Sub

    ''' <summary>
    ''' Builds the lambda returning execScr.ScriptFilePath as a LINQ expression tree. The lambda
    ''' captures Me, so the member access inside it refers to this context's property, and
    ''' CompiledDataContext.RewriteExpressionTree processes the tree before it is returned.
    ''' </summary>
    Friend Function __Expr2GetTree() As Global.System.Linq.Expressions.Expression
        Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of System.String)) = Function() Me.execScr.ScriptFilePath
        Return MyBase.RewriteExpressionTree(expressionTree)
    End Function

    ''' <summary>
    ''' Evaluates the same expression directly. DebuggerHidden makes the debugger step over it. If
    ''' execScr is Nothing, the member access raises NullReferenceException.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
    Public Function __Expr2Get() As String
        Return Me.execScr.ScriptFilePath
    End Function

    ''' <summary>
    ''' Refreshes the value-type fields first so the read sees current slot values, following the
    ''' same pattern as the other wrappers.
    ''' </summary>
    Public Function ValueType___Expr2Get() As String
        Me.GetValueTypeValues
        Return __Expr2Get
    End Function

    ''' <summary>
    ''' Assigns into the execScr instance, while the variable slot itself keeps pointing to the same
    ''' object.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
    Public Sub __Expr2Set(ByVal value As String)
        Me.execScr.ScriptFilePath = value
    End Sub

    ''' <summary>
    ''' Order matters: load the fields, apply the assignment, then write the fields back. Skipping
    ''' the last step would drop any change made to a value-type field during the set.
    ''' </summary>
    Public Sub ValueType___Expr2Set(ByVal value As String)
        Me.GetValueTypeValues
        __Expr2Set(value)
        Me.SetValueTypeValues
    End Sub

    ''' <summary>
    ''' Same four-method pattern as expression 2, applied to execScr.SqlScriptText.
    ''' </summary>
    Friend Function __Expr5GetTree() As Global.System.Linq.Expressions.Expression
        Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of System.String)) = Function() Me.execScr.SqlScriptText
        Return MyBase.RewriteExpressionTree(expressionTree)
    End Function

    <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
    Public Function __Expr5Get() As String
        Return Me.execScr.SqlScriptText
    End Function

    Public Function ValueType___Expr5Get() As String
        Me.GetValueTypeValues
        Return __Expr5Get
    End Function

    <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
    Public Sub __Expr5Set(ByVal value As String)
        Me.execScr.SqlScriptText = value
    End Sub

    Public Sub ValueType___Expr5Set(ByVal value As String)
        Me.GetValueTypeValues
        __Expr5Set(value)
        Me.SetValueTypeValues
    End Sub

    ''' <summary>
    ''' Same pattern for execScr.DBInfo, typed as DatabaseInfo rather than String.
    ''' </summary>
    Friend Function __Expr7GetTree() As Global.System.Linq.Expressions.Expression
        Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.Ixtelix.Data.Info.DatabaseInfo)) = Function() Me.execScr.DBInfo
        Return MyBase.RewriteExpressionTree(expressionTree)
    End Function

    <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
    Public Function __Expr7Get() As Global.Ixtelix.Data.Info.DatabaseInfo
        Return Me.execScr.DBInfo
    End Function

    Public Function ValueType___Expr7Get() As Global.Ixtelix.Data.Info.DatabaseInfo
        Me.GetValueTypeValues
        Return __Expr7Get
    End Function

    <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
    Public Sub __Expr7Set(ByVal value As Global.Ixtelix.Data.Info.DatabaseInfo)
        Me.execScr.DBInfo = value
    End Sub

    Public Sub ValueType___Expr7Set(ByVal value As Global.Ixtelix.Data.Info.DatabaseInfo)
        Me.GetValueTypeValues
        __Expr7Set(value)
        Me.SetValueTypeValues
    End Sub

    ''' <summary>
    ''' Same pattern for execScr.CmdTimeout, an Integer member of the object. It is separate from
    ''' the CmdTimeout variable field held at level 1.
    ''' </summary>
    Friend Function __Expr9GetTree() As Global.System.Linq.Expressions.Expression
        Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of System.Int32)) = Function() Me.execScr.CmdTimeout
        Return MyBase.RewriteExpressionTree(expressionTree)
    End Function

    <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
    Public Function __Expr9Get() As Integer
        Return Me.execScr.CmdTimeout
    End Function

    Public Function ValueType___Expr9Get() As Integer
        Me.GetValueTypeValues
        Return __Expr9Get
    End Function

    <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
    Public Sub __Expr9Set(ByVal value As Integer)
        Me.execScr.CmdTimeout = value
    End Sub

    Public Sub ValueType___Expr9Set(ByVal value As Integer)
        Me.GetValueTypeValues
        __Expr9Set(value)
        Me.SetValueTypeValues
    End Sub

End Class

End Class
