' Gives the RunSqlScript workflow typed access to its variables, which sit in an ordered list of
' locations where each context level owns fixed slot numbers counted from a shared offset. Each
' level inherits the one below it and adds its own slots: 11 and 12 at level four, 13 at level
' five. Each level also passes its Validate and SetLocationsOffset calls down to its base, so
' every level agrees on where the list starts. The read-only variants expose each expression three
' ways: as an expression tree, as a direct value, and as a value read after value-type fields are
' refreshed. Validate must run before the offset-computing constructors, because it is what sets
' each level's expected location count.
Imports System.Activities
Imports System.Activities.XamlIntegration
Imports System.ComponentModel

Partial Public Class RunSqlScript
    Inherits Activity
    Implements ISupportInitialize
    Implements ICompiledExpressionRoot

    Partial Private Class RunSqlScript_TypedDataContext4_ForReadOnly
        Inherits RunSqlScript_TypedDataContext3_ForReadOnly

        ''' <summary>
        ''' Distance from the start of the location list to this context's slot zero; it is added to
        ''' 11 and 12 when recAffected and time are read.
        ''' </summary>
        Private locationsOffset As Int32
        ''' <summary>
        ''' Written only by Validate, to 13, the number of slots this level and its bases span
        ''' together.
        ''' </summary>
        Private Shared expectedLocationsCount As Int32

        ''' <summary>
        ''' Wraps the same text as __Expr40Get in a lambda and returns it as an expression tree
        ''' after RewriteExpressionTree, for callers that evaluate trees rather than calling the
        ''' method.
        ''' </summary>
        Friend Function __Expr40GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Func(Of String)) = Function() execScr.ErrText & ControlChars.CrLf & ControlChars.CrLf & "Änderungen wurden verworfen!"
            Return RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function [__Expr40Get]() As String
            Return execScr.ErrText & ControlChars.CrLf & ControlChars.CrLf & "Änderungen wurden verworfen!"
        End Function

        ''' <summary>
        ''' Value-type variables are cached in fields rather than read through properties, so they
        ''' are reloaded before the expression runs; otherwise recAffected and time could hold stale
        ''' values.
        ''' </summary>
        Public Function ValueType___Expr40Get() As String
            Me.GetValueTypeValues()
            Return Me.[__Expr40Get]()
        End Function

        Friend Function __Expr42GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Func(Of String)) = Function() tmpText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function [__Expr42Get]() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr42Get() As String
            Me.GetValueTypeValues()
            Return Me.[__Expr42Get]()
        End Function


        ''' <summary>
        ''' Creates but does not throw an InvalidOperationException carrying the current tmpText;
        ''' the caller decides when to throw it.
        ''' </summary>
        Friend Function __Expr43GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Func(Of Global.System.Exception)) = Function() New Global.System.InvalidOperationException(tmpText)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function [__Expr43Get]() As Global.System.Exception
            Return New Global.System.InvalidOperationException(tmpText)
        End Function

        Public Function ValueType___Expr43Get() As Global.System.Exception
            Me.GetValueTypeValues()
            Return Me.[__Expr43Get]()
        End Function


        ''' <summary>
        ''' Snapshot fields filled by GetValueTypeValues; they show the location values only as of
        ''' the last refresh.
        ''' </summary>
        Protected recAffected As Int32
        Protected time As Global.System.TimeSpan

        ''' <summary>
        ''' Reads this level's value-type slots, then lets the base refresh its own, so one call
        ''' loads the whole chain.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            ' With an offset of 2, recAffected comes from index 13 and time from index 14.
            recAffected = CInt(Me.GetVariableValue(11 + Me.locationsOffset))
            Me.time = DirectCast(Me.GetVariableValue(12 + Me.locationsOffset), Global.System.TimeSpan)


            MyBase.GetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Checks that the location list carries the names and types this level expects at its
        ''' fixed slots, then hands the lower slots to the level below.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Int32) As Boolean

            ' Only the outermost call checks the count; fewer than 13 locations cannot hold slots
            ' 0 through 12.
            If validateLocationCount AndAlso (locationReferences.Count < 13) Then
                Return False
            End If

            ' The required slots sit at the end of the list, so any extra leading locations become
            ' the offset; 20 locations give offset 7, putting recAffected at 18 and time at 19.
            If validateLocationCount Then
                offset = locationReferences.Count - 13
            End If

            ' Recorded here so constructors can later derive the offset from a list count.
            RunSqlScript.RunSqlScript_TypedDataContext4_ForReadOnly.expectedLocationsCount = 13

            If ((locationReferences(offset + 11).Name <> "recAffected") OrElse _
                  (locationReferences(offset + 11).Type IsNot GetType(Int32))) Then
                Return False
            End If

            If ((locationReferences(offset + 12).Name <> "time") OrElse _
                  (locationReferences(offset + 12).Type IsNot GetType(Global.System.TimeSpan))) Then
                Return False
            End If

            ' Passes False so the base reuses this offset instead of recomputing it against its
            ' own smaller expected count.
            Return RunSqlScript.RunSqlScript_TypedDataContext3_ForReadOnly.Validate(locationReferences, False, offset)
        End Function

    End Class


    ''' <summary>
    ''' Read-write context for level five, adding the exception variable at slot 13 over level four.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
     Global.System.ComponentModel.BrowsableAttribute(False), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Class RunSqlScript_TypedDataContext5
        Inherits RunSqlScript_TypedDataContext4

        Private locationsOffset As Int32
        Private Shared expectedLocationsCount As Int32

        ''' <summary>
        ''' The base is built with False so it does not compute an offset against its own expected
        ''' count; this level computes the offset once and pushes it down through
        ''' SetLocationsOffset.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, False)
            If computelocationsOffset Then
                ' expectedLocationsCount stays zero until Validate has run; in that case the
                ' offset would equal the full list count.
                Me.SetLocationsOffset(locations.Count - RunSqlScript.RunSqlScript_TypedDataContext5.expectedLocationsCount)
            End If
        End Sub

        ''' <summary>
        ''' Same offset rule as the first constructor, for a list of resolved locations instead of
        ''' references.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, False)
            If computelocationsOffset Then
                Me.SetLocationsOffset(locations.Count - RunSqlScript.RunSqlScript_TypedDataContext5.expectedLocationsCount)
            End If
        End Sub


        ''' <summary>
        ''' This overload sets no offset, so locationsOffset keeps its default of zero.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        ''' <summary>
        ''' The setter writes straight to the location rather than to a cached field, so an
        ''' assignment reaches the workflow variable at once.
        ''' </summary>
        Protected Property exception() As Global.System.Exception
            Get
                Return DirectCast(Me.GetVariableValue(13 + Me.locationsOffset), Global.System.Exception)
            End Get
            Set(ByVal value As Global.System.Exception)
                Me.SetVariableValue(13 + Me.locationsOffset, value)
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base helper and forwards all arguments unchanged to the library's compiled
        ''' data context cache lookup.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, _
                                                                         ByVal activityContext As Global.System.Activities.ActivityContext, _
                                                                        ByVal compiledRoot As Global.System.Activities.Activity, _
                                                                        ByVal forImplementation As Boolean, _
                                                                        ByVal compiledDataContextCount As Int32) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset at this level and passes the same value down, so every level indexes
        ''' the shared list from the same start.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Int32)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Follows the same scheme as level four, but with 14 slots; for 20 locations the offset is
        ''' 6 and exception must be at index 19.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Int32) As Boolean

            If validateLocationCount AndAlso (locationReferences.Count < 14) Then
                Return False
            End If

            If validateLocationCount Then
                offset = locationReferences.Count - 14
            End If

            ' Set even when the check later fails, because it depends only on this level's slot
            ' count.
            RunSqlScript.RunSqlScript_TypedDataContext5.expectedLocationsCount = 14

            If ((locationReferences(offset + 13).Name <> "exception") OrElse _
                  (locationReferences(offset + 13).Type IsNot GetType(Global.System.Exception))) Then
                Return False
            End If
            ' Continues with level four's checks at the same offset, skipping the count check.
            Return RunSqlScript.RunSqlScript_TypedDataContext4.Validate(locationReferences, False, offset)
        End Function

    End Class

    ''' <summary>
    ''' Read-only counterpart of level five; exception can be read through it but not assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
     Global.System.ComponentModel.BrowsableAttribute(False), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Class RunSqlScript_TypedDataContext5_ForReadOnly
        Inherits RunSqlScript.RunSqlScript_TypedDataContext4_ForReadOnly

        Private locationsOffset As Int32
        Private Shared expectedLocationsCount As Int32

        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, False)
            If computelocationsOffset Then
                Me.SetLocationsOffset(locations.Count - RunSqlScript.RunSqlScript_TypedDataContext5_ForReadOnly.expectedLocationsCount)
            End If
        End Sub

        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, False)
            If computelocationsOffset Then
                Me.SetLocationsOffset(locations.Count - RunSqlScript.RunSqlScript_TypedDataContext5_ForReadOnly.expectedLocationsCount)
            End If
        End Sub


        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        ''' <summary>
        ''' Reads the location on every access, so no refresh is needed before use.
        ''' </summary>
        Protected ReadOnly Property exception() As Global.System.Exception
            Get
                Return DirectCast(Me.GetVariableValue(13 + Me.locationsOffset), Global.System.Exception)
            End Get
        End Property

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Int32) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Mirrors the read-write level, keeping this level's private offset in step with every
        ''' base level.
        ''' </summary>
        Public Overridable Overloads Sub SetLocationsOffset(ByVal locationsOffsetValue As Int32)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub


        Friend Function __Expr32GetTree() As Global.System.Linq.Expressions.Expression
            ' Joins the exception's message and stack trace into one error text; the exception
            ' slot must hold an exception when this is evaluated, since both members are read from
            ' it.
            Dim expressionTree As Global.System.Linq.Expressions.Expression(Of Func(Of String)) = Function() "Cmd Execute Error: " & exception.Message & ControlChars.CrLf & "StackTrace: " & exception.StackTrace
            Return RewriteExpressionTree(expressionTree)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()> _
        Public Function [__Expr32Get]() As String
            Return "Cmd Execute Error: " & exception.Message & ControlChars.CrLf & "StackTrace: " & exception.StackTrace
        End Function

        ''' <summary>
        ''' Refreshes recAffected and time first for consistency with the other expressions, though
        ''' this text reads only exception through its property.
        ''' </summary>
        Public Function ValueType___Expr32Get() As String
            Me.GetValueTypeValues()
            Return Me.[__Expr32Get]()
        End Function


        ''' <summary>
        ''' Same check as the read-write level five; both variants must agree that exception is the
        ''' last of 14 slots.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Int32) As Boolean

            If validateLocationCount AndAlso (locationReferences.Count < 14) Then
                Return False
            End If

            If validateLocationCount Then
                offset = locationReferences.Count - 14
            End If

            RunSqlScript.RunSqlScript_TypedDataContext5_ForReadOnly.expectedLocationsCount = 14

            If ((locationReferences(offset + 13).Name <> "exception") OrElse _
                  (locationReferences(offset + 13).Type IsNot GetType(Global.System.Exception))) Then
                Return False
            End If

            ' With offset 6, the level four check then expects recAffected at index 17 and time at
            ' index 18.
            Return RunSqlScript.RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locationReferences, False, offset)
        End Function

    End Class


End Class
