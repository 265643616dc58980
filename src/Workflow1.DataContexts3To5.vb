' Gives typed access to workflow variables, each mapped to a fixed slot plus a locationsOffset in
' a location list, with a writable and a read-only class per data context. Validate checks names
' and types at those slots, stores the expected count in a shared field and passes its offset on
' to the Workflow1_TypedDataContext2 check. Constructors subtract that count from the list size
' and push the offset down through SetLocationsOffset. Expressions come as a tree builder, a
' direct getter or setter, and a ValueType___ wrapper that loads value-type variables such as
' cancel into fields first and, for setters, writes them back.
#Region "Imports"

Imports System
Imports System.Xml
Imports System.Activities
Imports System.Diagnostics
Imports System.Activities.Tracking
Imports System.Activities.Expressions
Imports System.Activities.Statements
Imports System.ComponentModel
Imports System.Linq
Imports System.Activities.XamlIntegration
Imports Ixtelix.Core
Imports Ixtelix.Core.LogProvider
Imports Ixtelix.Data.SQL
Imports Ixtelix.Data.Core
Imports Entity.DBShema
Imports System.Xaml


#End Region


Partial Public Class Workflow1
    Inherits Global.System.Activities.Activity

#Region "Data contexts 3 to 5"

    Partial Private Class Workflow1_TypedDataContext3

        ''' <summary>
        ''' Builds the context over live Location objects. The base is constructed with false, and
        ''' the offset is worked out here from this level's expectedLocationsCount, so Validate must
        ''' already have set that shared count.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                ' The variables of this level sit at the end of the list, so the surplus count is
                ' the shift. Example: 15 locations with an expected count of 13 give an offset of
                ' 2, so cancel is read from index 13 and errText from index 14.
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Forwards the reference list unchanged and computes no offset here.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' errText has no backing field. Every get and set goes straight to slot 12 plus the
        ''' offset, so a value written by another expression is seen at once, and no
        ''' GetValueTypeValues call is needed.
        ''' </summary>
        Protected Property errText() As Global.System.String
            Get
                ' CType on a location holding Nothing yields Nothing for a String, so callers can
                ' receive Nothing here.
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),Global.System.String)
            End Get
            Set
                Me.SetVariableValue((12 + Me.locationsOffset), Value)
            End Set
        End Property

        ''' <summary>
        ''' Passes all five arguments unchanged to CompiledDataContext.GetCompiledDataContextCache
        ''' and returns its array, so the cache is keyed exactly as the caller supplies.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Shadows the base method because each level keeps its own private offset field. The value
        ''' is stored for this level's slot arithmetic and then forwarded.
        ''' </summary>
        Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer) 
            Me.locationsOffset = locationsOffsetValue
            ' Forwarding keeps the base levels' slots aligned with this one. Without it, the base
            ' would index its variables with a stale offset.
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Builds the same lambda as __Expr9Get as an expression tree and returns the base's
        ''' rewrite of it. The two forms must be edited together so they stay equal.
        ''' </summary>
        Friend Function __Expr9GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.Boolean)) = Function() cancel
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        ''' <summary>
        ''' Reads the cancel field, which holds only what the last GetValueTypeValues copied from
        ''' slot 11. A direct call without that refresh can return a stale value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr9Get() As Global.System.Boolean
            Return cancel
        End Function

        ''' <summary>
        ''' Refreshes the value-type fields from their locations before evaluating, so cancel
        ''' reflects the current slot 11.
        ''' </summary>
        Public Function ValueType___Expr9Get() As Global.System.Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr9Get()
        End Function

        ''' <summary>
        ''' Changes only the cancel field. Nothing reaches slot 11 until SetValueTypeValues runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Sub __Expr9Set(value As Global.System.Boolean)
           cancel = value
        End Sub

        ''' <summary>
        ''' The order matters. GetValueTypeValues first makes every value-type field current, and
        ''' SetValueTypeValues then writes them all back, so fields this setter does not touch are
        ''' written with their fresh values rather than old ones.
        ''' </summary>
        Public Sub ValueType___Expr9Set(value As Global.System.Boolean)
            Me.GetValueTypeValues()
            Me.__Expr9Set(value)
            Me.SetValueTypeValues()    
        End Sub

        ''' <summary>
        ''' Same body as __Expr9GetTree, kept as a separate member, so editing one does not change
        ''' the other.
        ''' </summary>
        Friend Function __Expr16GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.Boolean)) = Function() cancel
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        ''' <summary>
        ''' Like __Expr9Get, this returns the cached cancel field as it stands.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr16Get() As Global.System.Boolean
            Return cancel
        End Function

        ''' <summary>
        ''' Refreshes cancel from slot 11 before reading it, exactly as ValueType___Expr9Get does.
        ''' </summary>
        Public Function ValueType___Expr16Get() As Global.System.Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr16Get()
        End Function

        ''' <summary>
        ''' Like __Expr9Set, this writes only the field.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Sub __Expr16Set(value As Global.System.Boolean)
           cancel = value
        End Sub

        ''' <summary>
        ''' Uses the same load, set and write-back order as ValueType___Expr9Set, for the same
        ''' reason.
        ''' </summary>
        Public Sub ValueType___Expr16Set(value As Global.System.Boolean)
            Me.GetValueTypeValues()
            Me.__Expr16Set(value)
            Me.SetValueTypeValues()    
        End Sub

        ''' <summary>
        ''' Copies slot 11 plus the offset into cancel, then lets the base load its own fields. If
        ''' the slot holds Nothing, CType to Boolean gives False.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            cancel = CType(Me.GetVariableValue((11 + Me.locationsOffset)),Global.System.Boolean)
            MyBase.GetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Writes cancel back to slot 11 plus the offset, then lets the base write its own fields,
        ''' which mirrors GetValueTypeValues.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue((11 + Me.locationsOffset), cancel)
            MyBase.SetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Returns True only if slots 11 and 12 hold the expected variables and the
        ''' Workflow1_TypedDataContext2 check also passes. With validateLocationCount False, the
        ''' given offset is used as is, and the caller must keep offset plus 12 inside the list.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean,     ByVal offset As Integer) As Boolean
            ' Rejects a list too short to hold 13 variables before any indexing, so a short list
            ' returns False instead of failing on an index.
            If ((validateLocationCount AndAlso (locationReferences.Count < 13))) Then 
                Return False
            End If
            If validateLocationCount Then
                ' Derives the offset so that the last 13 entries are checked. Example: 20
                ' references give offset 7, so names are checked at indices 19 and 18. The offset
                ' is passed ByVal, so the caller's value is unchanged.
                offset = (locationReferences.Count - 13)
            End If
            ' This Shared value is assigned before any name check, so even a failing Validate sets
            ' it. The constructors read it when they compute the offset.
            expectedLocationsCount = 13

            ' Both the name and the exact Type must match. Is compares Type objects by identity,
            ' so a derived type in that slot fails.
            If ((Not (locationReferences(offset + 12).Name = "errText") OrElse Not (locationReferences(offset + 12).Type Is GetType(Global.System.String)))) Then
                Return False 
            End If

            If ((Not (locationReferences(offset + 11).Name = "cancel") OrElse Not (locationReferences(offset + 11).Type Is GetType(Global.System.Boolean)))) Then
                Return False 
            End If

            ' Passes False so the base check reuses this offset rather than deriving one from the
            ' list size.
            Return Workflow1_TypedDataContext2.Validate(locationReferences, False , offset)  
        End Function
     End Class

    <Global.System.CodeDom.Compiler.GeneratedCode("System.Activities", "4.0.0.0")> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Class Workflow1_TypedDataContext3_ForReadOnly
        Inherits Workflow1_TypedDataContext2_ForReadOnly

        ''' <summary>
        ''' This offset is private to this level, which is why SetLocationsOffset must set it here
        ''' and then forward the same value to the base.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' One value per class, shared by all instances. It stays 0 until Validate runs, and until
        ''' then a computed offset would equal the whole list count.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Holds a copy of slot 11. It is filled only by GetValueTypeValues, so reading it is valid
        ''' only after that call.
        ''' </summary>
        Protected cancel As Boolean

        ''' <summary>
        ''' Builds the read-only context from location references and an ActivityContext. As in the
        ''' other constructors, the offset is derived here only when computelocationsOffset is True.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Builds the read-only context over live Location objects, deriving the offset the same
        ''' way as the writable class.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Forwards the reference list unchanged with no offset computed.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' The read-only view of slot 12 plus the offset. It has no setter, so expressions in this
        ''' class cannot change errText.
        ''' </summary>
        Protected ReadOnly Property errText() As Global.System.String
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),Global.System.String)
            End Get
        End Property

        ''' <summary>
        ''' Same pass-through to GetCompiledDataContextCache as the writable class, with every
        ''' argument unchanged.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores this level's offset and forwards it, so the base read-only levels index the same
        ''' shifted slots.
        ''' </summary>
        Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer) 
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree form of Params.HasErrors. It must stay equal to the __Expr6Get body.
        ''' </summary>
        Friend Function __Expr6GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.Boolean)) = Function() Params.HasErrors
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr6Get() As Global.System.Boolean
            Return Params.HasErrors
        End Function

        ''' <summary>
        ''' Refreshes value-type fields before evaluating, even though this expression reads none of
        ''' this level's fields, so all wrappers behave the same way.
        ''' </summary>
        Public Function ValueType___Expr6Get() As Global.System.Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr6Get()
        End Function

        ''' <summary>
        ''' Tree form of Params.ErrText, paired with __Expr7Get.
        ''' </summary>
        Friend Function __Expr7GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() Params.ErrText
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr7Get() As Global.System.String
            Return Params.ErrText
        End Function

        Public Function ValueType___Expr7Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr7Get()
        End Function

        ''' <summary>
        ''' Tree form of Params.LogFilePath. __Expr12, __Expr15 and __Expr19 build the same lambda
        ''' as separate members.
        ''' </summary>
        Friend Function __Expr8GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() Params.LogFilePath
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr8Get() As Global.System.String
            Return Params.LogFilePath
        End Function

        Public Function ValueType___Expr8Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr8Get()
        End Function

        ''' <summary>
        ''' Tree form of the cancel field. Its value comes from GetValueTypeValues, as in the
        ''' writable class.
        ''' </summary>
        Friend Function __Expr10GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.Boolean)) = Function() cancel
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr10Get() As Global.System.Boolean
            Return cancel
        End Function

        ''' <summary>
        ''' Loads cancel from slot 11 before returning it. This class has only getters, so nothing
        ''' is written back.
        ''' </summary>
        Public Function ValueType___Expr10Get() As Global.System.Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr10Get()
        End Function

        ''' <summary>
        ''' Builds a string with the current time. DateTime.Now is read inside the lambda, so the
        ''' time is taken at each evaluation and not when the tree is built.
        ''' </summary>
        Friend Function __Expr11GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() "Ende: " + DateTime.Now.ToString("G")
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr11Get() As Global.System.String
            ' "G" is the general date and long time pattern of the current culture, so the text
            ' after "Ende: " varies with the thread culture.
            Return "Ende: " + DateTime.Now.ToString("G")
        End Function

        Public Function ValueType___Expr11Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr11Get()
        End Function

        ''' <summary>
        ''' Same lambda as __Expr8GetTree, kept as a separate member.
        ''' </summary>
        Friend Function __Expr12GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() Params.LogFilePath
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr12Get() As Global.System.String
            Return Params.LogFilePath
        End Function

        Public Function ValueType___Expr12Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr12Get()
        End Function

        ''' <summary>
        ''' Tree form of the CreateTables or TestConnection test. It must stay equal to __Expr13Get,
        ''' including the short-circuit OrElse.
        ''' </summary>
        Friend Function __Expr13GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.Boolean)) = Function() ((Params.CreateTables) _
                        OrElse Params.TestConnection())
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr13Get() As Global.System.Boolean
            ' OrElse short-circuits. When Params.CreateTables is True, TestConnection is not
            ' called and the result is True. Only when CreateTables is False is the result
            ' whatever TestConnection returns.
            Return ((Params.CreateTables) _
                        OrElse Params.TestConnection())
        End Function

        Public Function ValueType___Expr13Get() As Global.System.Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr13Get()
        End Function

        ''' <summary>
        ''' Tree form of Params.ErrText, identical to __Expr7GetTree.
        ''' </summary>
        Friend Function __Expr14GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() Params.ErrText
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr14Get() As Global.System.String
            Return Params.ErrText
        End Function

        Public Function ValueType___Expr14Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr14Get()
        End Function

        ''' <summary>
        ''' Another separate copy of the Params.LogFilePath lambda.
        ''' </summary>
        Friend Function __Expr15GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() Params.LogFilePath
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr15Get() As Global.System.String
            Return Params.LogFilePath
        End Function

        Public Function ValueType___Expr15Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr15Get()
        End Function

        ''' <summary>
        ''' Tree form of cancel, identical to __Expr10GetTree.
        ''' </summary>
        Friend Function __Expr17GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.Boolean)) = Function() cancel
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr17Get() As Global.System.Boolean
            Return cancel
        End Function

        Public Function ValueType___Expr17Get() As Global.System.Boolean
            Me.GetValueTypeValues()
            Return Me.__Expr17Get()
        End Function

        ''' <summary>
        ''' Same time-stamped text as __Expr11. The time is taken at each evaluation.
        ''' </summary>
        Friend Function __Expr18GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() "Ende: " + DateTime.Now.ToString("G")
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr18Get() As Global.System.String
            Return "Ende: " + DateTime.Now.ToString("G")
        End Function

        Public Function ValueType___Expr18Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr18Get()
        End Function

        ''' <summary>
        ''' Another separate copy of the Params.LogFilePath lambda.
        ''' </summary>
        Friend Function __Expr19GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() Params.LogFilePath
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr19Get() As Global.System.String
            Return Params.LogFilePath
        End Function

        Public Function ValueType___Expr19Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr19Get()
        End Function

        ''' <summary>
        ''' Only GetValueTypeValues is overridden in this class. It loads cancel from slot 11 and
        ''' then the base fields, and nothing writes cancel back.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            cancel = CType(Me.GetVariableValue((11 + Me.locationsOffset)),Global.System.Boolean)
            MyBase.GetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Same checks as the writable Validate: 13 slots, errText at 12 and cancel at 11. It sets
        ''' this class's own shared expectedLocationsCount.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean,     ByVal offset As Integer) As Boolean
            If ((validateLocationCount AndAlso (locationReferences.Count < 13))) Then 
                Return False
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 13)
            End If
            expectedLocationsCount = 13

            If ((Not (locationReferences(offset + 12).Name = "errText") OrElse Not (locationReferences(offset + 12).Type Is GetType(Global.System.String)))) Then
                Return False 
            End If

            If ((Not (locationReferences(offset + 11).Name = "cancel") OrElse Not (locationReferences(offset + 11).Type Is GetType(Global.System.Boolean)))) Then
                Return False 
            End If

            ' The read-only chain delegates to the read-only base, so the writable and read-only
            ' hierarchies validate separately.
            Return Workflow1_TypedDataContext2_ForReadOnly.Validate(locationReferences, False , offset)  
        End Function
     End Class

    <Global.System.CodeDom.Compiler.GeneratedCode("System.Activities", "4.0.0.0")> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Class Workflow1_TypedDataContext4
        Inherits Workflow1_TypedDataContext2

        ''' <summary>
        ''' This level's private offset. It stays 0 when the class is built through the
        ''' reference-only constructor.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 12 by Validate. Constructors that compute the offset rely on that call having
        ''' happened first.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Derives the offset from this level's expected count of 12. Example: 14 references give
        ''' an offset of 2, so ex sits at index 13.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Forwards only, so locationsOffset keeps its default 0 and ex is read from slot 11.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Exception variable in slot 11 plus the offset, read and written through the location on
        ''' every access. It is a reference type, so no GetValueTypeValues step is involved.
        ''' </summary>
        Protected Property ex() As Global.System.Exception
            Get
                Return CType(Me.GetVariableValue((11 + Me.locationsOffset)),Global.System.Exception)
            End Get
            Set
                Me.SetVariableValue((11 + Me.locationsOffset), Value)
            End Set
        End Property

        ''' <summary>
        ''' Pass-through to GetCompiledDataContextCache with all arguments unchanged.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset for ex and forwards it to the Workflow1_TypedDataContext2 level.
        ''' </summary>
        Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer) 
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Expects 12 slots with ex at index 11. A list with fewer than 12 references fails at once
        ''' when validateLocationCount is True.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean,     ByVal offset As Integer) As Boolean
            If ((validateLocationCount AndAlso (locationReferences.Count < 12))) Then 
                Return False
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 12)
            End If
            ' Assigned before the type check, so a failed validation still updates the shared
            ' count.
            expectedLocationsCount = 12

            ' The slot must be named ex and typed exactly System.Exception. A derived exception
            ' type fails the Is comparison.
            If ((Not (locationReferences(offset + 11).Name = "ex") OrElse Not (locationReferences(offset + 11).Type Is GetType(Global.System.Exception)))) Then
                Return False 
            End If

            ' Passes the derived offset down with False, so the base check does not recompute it.
            Return Workflow1_TypedDataContext2.Validate(locationReferences, False , offset)  
        End Function
     End Class

    <Global.System.CodeDom.Compiler.GeneratedCode("System.Activities", "4.0.0.0")> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Class Workflow1_TypedDataContext4_ForReadOnly
        Inherits Workflow1_TypedDataContext2_ForReadOnly

        ''' <summary>
        ''' Private offset for the read-only ex view. It is kept in step with the base through
        ''' SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Shared across instances and set by this class's Validate to 12.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Same offset derivation as Workflow1_TypedDataContext4, using this class's own shared
        ''' count.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Read-only access to slot 11 plus the offset. Expressions here can read ex but not
        ''' replace it.
        ''' </summary>
        Protected ReadOnly Property ex() As Global.System.Exception
            Get
                Return CType(Me.GetVariableValue((11 + Me.locationsOffset)),Global.System.Exception)
            End Get
        End Property

        ''' <summary>
        ''' Pass-through to GetCompiledDataContextCache with all arguments unchanged.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores and forwards the offset in the same way as the writable class.
        ''' </summary>
        Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer) 
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree form of the error text, which must stay equal to __Expr34Get.
        ''' </summary>
        Friend Function __Expr34GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() "Error: " + ex.Message
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr34Get() As Global.System.String
            ' Reads ex.Message. If slot 11 holds Nothing, this raises a NullReferenceException, so
            ' it relies on ex having been assigned.
            Return "Error: " + ex.Message
        End Function

        Public Function ValueType___Expr34Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr34Get()
        End Function

        ''' <summary>
        ''' Tree form of Params.LogFilePath, repeated again as __Expr37GetTree.
        ''' </summary>
        Friend Function __Expr35GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() Params.LogFilePath
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr35Get() As Global.System.String
            Return Params.LogFilePath
        End Function

        Public Function ValueType___Expr35Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr35Get()
        End Function

        ''' <summary>
        ''' Same time-stamped "Ende: " text as __Expr11, taken at each evaluation.
        ''' </summary>
        Friend Function __Expr36GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() "Ende: " + DateTime.Now.ToString("G")
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr36Get() As Global.System.String
            Return "Ende: " + DateTime.Now.ToString("G")
        End Function

        Public Function ValueType___Expr36Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr36Get()
        End Function

        Friend Function __Expr37GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() Params.LogFilePath
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr37Get() As Global.System.String
            Return Params.LogFilePath
        End Function

        Public Function ValueType___Expr37Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr37Get()
        End Function

        ''' <summary>
        ''' Returns the Exception object itself, not a copy or its message, so the receiver sees the
        ''' same instance that is stored in slot 11.
        ''' </summary>
        Friend Function __Expr38GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.Exception)) = Function() ex
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr38Get() As Global.System.Exception
            Return ex
        End Function

        Public Function ValueType___Expr38Get() As Global.System.Exception
            Me.GetValueTypeValues()
            Return Me.__Expr38Get()
        End Function

        ''' <summary>
        ''' Read-only counterpart of the Workflow1_TypedDataContext4 check. It needs 12 slots with
        ''' ex at index 11.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean,     ByVal offset As Integer) As Boolean
            If ((validateLocationCount AndAlso (locationReferences.Count < 12))) Then 
                Return False
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 12)
            End If
            expectedLocationsCount = 12

            If ((Not (locationReferences(offset + 11).Name = "ex") OrElse Not (locationReferences(offset + 11).Type Is GetType(Global.System.Exception)))) Then
                Return False 
            End If

            ' Validation continues in the read-only base hierarchy with the same offset.
            Return Workflow1_TypedDataContext2_ForReadOnly.Validate(locationReferences, False , offset)  
        End Function
     End Class

    <Global.System.CodeDom.Compiler.GeneratedCode("System.Activities", "4.0.0.0")> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Class Workflow1_TypedDataContext5
        Inherits Workflow1_TypedDataContext2

        ''' <summary>
        ''' Private offset for this level's four variables at slots 11 to 14.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 15 by Validate and read by the constructors.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Cached copy of slot 11, filled by GetValueTypeValues and written back by
        ''' SetValueTypeValues.
        ''' </summary>
        Protected Status As Integer

        ''' <summary>
        ''' Example: 18 references with an expected count of 15 give an offset of 3, so Status is at
        ''' index 14 and OldTbl at index 17.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Forwards only, so the offset stays 0 and slots 11 to 14 are used as is.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' String in slot 12 plus the offset, read and written directly on each access.
        ''' </summary>
        Protected Property tmpLog() As Global.System.String
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),Global.System.String)
            End Get
            Set
                Me.SetVariableValue((12 + Me.locationsOffset), Value)
            End Set
        End Property

        ''' <summary>
        ''' Entity.DBShema.Table in slot 13 plus the offset. Set stores the reference given, and Get
        ''' casts it back to Table.
        ''' </summary>
        Protected Property NewTbl() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((13 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
            Set
                Me.SetVariableValue((13 + Me.locationsOffset), Value)
            End Set
        End Property

        ''' <summary>
        ''' Same as NewTbl, but uses slot 14 plus the offset.
        ''' </summary>
        Protected Property OldTbl() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((14 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
            Set
                Me.SetVariableValue((14 + Me.locationsOffset), Value)
            End Set
        End Property

        ''' <summary>
        ''' Pass-through to GetCompiledDataContextCache with all arguments unchanged.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores this level's offset and forwards it, so the base slots shift by the same amount.
        ''' </summary>
        Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer) 
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Loads Status from slot 11 and then the base fields. If the slot holds Nothing, CType to
        ''' Int32 gives 0.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Status = CType(Me.GetVariableValue((11 + Me.locationsOffset)),Global.System.Int32)
            MyBase.GetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Writes Status back to slot 11 and then lets the base write its own fields, which mirrors
        ''' GetValueTypeValues.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue((11 + Me.locationsOffset), Status)
            MyBase.SetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Expects 15 slots: Status at 11, tmpLog at 12, NewTbl at 13 and OldTbl at 14. All four
        ''' must match for True, so the order of the checks does not change the result.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean,     ByVal offset As Integer) As Boolean
            If ((validateLocationCount AndAlso (locationReferences.Count < 15))) Then 
                Return False
            End If
            If validateLocationCount Then
                ' Example: 15 references give offset 0, and 16 references give offset 1 with
                ' OldTbl checked at index 15.
                offset = (locationReferences.Count - 15)
            End If
            ' Assigned before any name check, so the constructors see 15 even after a failed
            ' validation.
            expectedLocationsCount = 15

            If ((Not (locationReferences(offset + 12).Name = "tmpLog") OrElse Not (locationReferences(offset + 12).Type Is GetType(Global.System.String)))) Then
                Return False 
            End If

            ' Both table slots must be typed exactly Entity.DBShema.Table, and the Is comparison
            ' rejects derived types.
            If ((Not (locationReferences(offset + 13).Name = "NewTbl") OrElse Not (locationReferences(offset + 13).Type Is GetType(Entity.DBShema.Table)))) Then
                Return False 
            End If

            If ((Not (locationReferences(offset + 14).Name = "OldTbl") OrElse Not (locationReferences(offset + 14).Type Is GetType(Entity.DBShema.Table)))) Then
                Return False 
            End If

            ' Status must be exactly System.Int32, which matches the Integer field it is loaded
            ' into.
            If ((Not (locationReferences(offset + 11).Name = "Status") OrElse Not (locationReferences(offset + 11).Type Is GetType(Global.System.Int32)))) Then
                Return False 
            End If

            ' Passes the offset on to the Workflow1_TypedDataContext2 check with False.
            Return Workflow1_TypedDataContext2.Validate(locationReferences, False , offset)  
        End Function
     End Class

    <Global.System.CodeDom.Compiler.GeneratedCode("System.Activities", "4.0.0.0")> _
    <Global.System.ComponentModel.Browsable(False)> _
    <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Partial Private Class Workflow1_TypedDataContext5_ForReadOnly
        Inherits Workflow1_TypedDataContext2_ForReadOnly

        ''' <summary>
        ''' Private offset for the read-only views of slots 11 to 14.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Shared per class. Constructors read it, so it must be set before any offset is computed.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Read-only copy of the Int32 in slot 11. It holds a value only after something loads it.
        ''' </summary>
        Protected Status As Integer

        ''' <summary>
        ''' Same derivation as Workflow1_TypedDataContext5: the list size minus this class's
        ''' expected count.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Reads slot 12 plus the offset on every access. It has no setter, so tmpLog cannot be
        ''' changed from this class.
        ''' </summary>
        Protected ReadOnly Property tmpLog() As Global.System.String
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),Global.System.String)
            End Get
        End Property

        ''' <summary>
        ''' Read-only view of the Table in slot 13 plus the offset.
        ''' </summary>
        Protected ReadOnly Property NewTbl() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((13 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
        End Property

        ''' <summary>
        ''' Read-only view of the Table in slot 14 plus the offset.
        ''' </summary>
        Protected ReadOnly Property OldTbl() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((14 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
        End Property

        ''' <summary>
        ''' Pass-through to GetCompiledDataContextCache with all arguments unchanged.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores and forwards the offset, so tmpLog and the base variables use the same shift.
        ''' </summary>
        Public Shadows Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer) 
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree form of tmpLog, which must stay equal to __Expr49Get.
        ''' </summary>
        Friend Function __Expr49GetTree() As Global.System.Linq.Expressions.Expression 
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.String)) = Function() tmpLog
            Return MyBase.RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute> _
        Public Function __Expr49Get() As Global.System.String
            ' Goes through the tmpLog property, so it reads slot 12 live and not a cached field.
            Return tmpLog
        End Function

        ''' <summary>
        ''' Calls GetValueTypeValues before reading, although tmpLog itself is a reference read
        ''' straight from its slot.
        ''' </summary>
        Public Function ValueType___Expr49Get() As Global.System.String
            Me.GetValueTypeValues()
            Return Me.__Expr49Get()
        End Function

     End Class

#End Region


End Class
