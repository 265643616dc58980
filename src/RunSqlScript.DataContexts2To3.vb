' Provides the typed data contexts through which the RunSqlScript activity's expressions read and
' write its workflow variables at the second and third nesting levels. A level-2 context owns the
' last ten slots of a location list. Relative to its offset, slots 6 to 9 hold execScr, tmpText,
' successCount and result, and it chains to its level-1 base for the rest. Validate checks those
' slots and also sets the shared count that constructors subtract to find the offset, so it has to
' run first. Value-type variables are copied into fields by GetValueTypeValues before use and
' written back by SetValueTypeValues after a write. Each expression comes as a
' GetTree/Get/ValueType group: a rewritten expression tree and a direct evaluation of the same
' lambda.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Activities
Imports System.Activities.XamlIntegration
Imports System.Collections.ObjectModel

Imports DBMigration.SqlScriptGenerator
Imports Ixtelix.Data.Info


Partial Public Class RunSqlScript
    Inherits Activity
    Implements ISupportInitialize, ICompiledExpressionRoot

    Partial Private Class RunSqlScript_TypedDataContext2
        Inherits RunSqlScript_TypedDataContext1
        ''' <summary>
        ''' Start index of this context's slots in the location list; the slot numbers 8 and 9 below
        ''' are added to it, so with 0 they are read from the start of the list.
        ''' </summary>
        Private locationsOffset As Integer

#Region "Locations Count"
        ''' <summary>
        ''' Shared by all instances of this class; Validate sets it to 10, the number of slots this
        ''' level reaches, relative indexes 0 to 9.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
#End Region
#Region "Accessible Variables"
        ''' <summary>
        ''' Cached copy of the Integer at slot 8; current only after GetValueTypeValues, and a
        ''' change reaches the workflow only after SetValueTypeValues.
        ''' </summary>
        Protected successCount As Integer
        ''' <summary>
        ''' Cached copy of the Boolean at slot 9, with the same load and store rule as successCount.
        ''' </summary>
        Protected result As Boolean
#End Region


#Region "Lambda Tree Expression accessors"

#Region "Lambda Expression for 'CommandsCount'"
        ''' <summary>
        ''' Wraps the lambda reading CommandsCount as an expression tree and passes it through
        ''' RewriteExpressionTree; __Expr11Get computes the same value directly.
        ''' </summary>
        Friend Function __Expr11GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of Integer)) = (Function() CommandsCount)
            Return RewriteExpressionTree(expr)
        End Function
        ''' <summary>
        ''' DebuggerHidden makes the debugger step over this body; it reads CommandsCount without
        ''' refreshing cached value-type fields.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr11Get() As Integer
            Return CommandsCount
        End Function

        ''' <summary>
        ''' Refreshes the cached value-type fields from their locations first, for callers that have
        ''' not loaded them.
        ''' </summary>
        Public Function ValueType___Expr11Get() As Integer
            GetValueTypeValues()
            Return __Expr11Get()
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Sub __Expr11Set(value As Integer)
            CommandsCount = value
        End Sub

        ''' <summary>
        ''' Load, assign, store: loading first makes every cached field current, so
        ''' SetValueTypeValues, which writes all of them back, cannot overwrite other variables with
        ''' stale values.
        ''' </summary>
        Public Sub ValueType___Expr11Set(value As Integer)
            GetValueTypeValues()
            __Expr11Set(value)
            SetValueTypeValues()
        End Sub
#End Region

#Region "Lambda Expression for 'tmpText'"
        ''' <summary>
        ''' Same group shape as CommandsCount, applied to the String variable tmpText.
        ''' </summary>
        Friend Function __Expr13GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() tmpText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr13Get() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr13Get() As String
            GetValueTypeValues()
            Return __Expr13Get()
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Sub __Expr13Set(value As String)
            tmpText = value
        End Sub

        Public Sub ValueType___Expr13Set(value As String)
            GetValueTypeValues()
            __Expr13Set(value)
            SetValueTypeValues()
        End Sub
#End Region

#Region "Lambda Expression for 'result'"
        ''' <summary>
        ''' result is a cached field, so __Expr15Set alone changes only the field; the new value
        ''' reaches slot 9 only when SetValueTypeValues runs, which ValueType___Expr15Set does.
        ''' </summary>
        Friend Function __Expr15GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of Boolean)) = (Function() result)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr15Get() As Boolean
            Return result
        End Function

        Public Function ValueType___Expr15Get() As Boolean
            GetValueTypeValues()
            Return __Expr15Get()
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Sub __Expr15Set(value As Boolean)
            result = value
        End Sub

        Public Sub ValueType___Expr15Set(value As Boolean)
            GetValueTypeValues()
            __Expr15Set(value)
            SetValueTypeValues()
        End Sub
#End Region

#Region "Lambda Expression for 'tmpText'"
        ''' <summary>
        ''' Same body as __Expr13; each number is a separate entry, so editing one leaves __Expr13,
        ''' __Expr52 and __Expr56 as they are.
        ''' </summary>
        Friend Function __Expr48GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() tmpText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr48Get() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr48Get() As String
            GetValueTypeValues()
            Return __Expr48Get()
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Sub __Expr48Set(value As String)
            tmpText = value
        End Sub

        Public Sub ValueType___Expr48Set(value As String)
            GetValueTypeValues()
            __Expr48Set(value)
            SetValueTypeValues()
        End Sub
#End Region

#Region "Lambda Expression for 'tmpText'"
        ''' <summary>
        ''' Another separate tmpText entry with the same body as __Expr13 and __Expr48.
        ''' </summary>
        Friend Function __Expr52GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() tmpText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr52Get() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr52Get() As String
            GetValueTypeValues()
            Return __Expr52Get()
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Sub __Expr52Set(value As String)
            tmpText = value
        End Sub

        Public Sub ValueType___Expr52Set(value As String)
            GetValueTypeValues()
            __Expr52Set(value)
            SetValueTypeValues()
        End Sub
#End Region

#Region "Lambda Expression for 'tmpText'"
        ''' <summary>
        ''' Last tmpText entry in this context; it keeps its own number like the others.
        ''' </summary>
        Friend Function __Expr56GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() tmpText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr56Get() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr56Get() As String
            GetValueTypeValues()
            Return __Expr56Get()
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Sub __Expr56Set(value As String)
            tmpText = value
        End Sub

        Public Sub ValueType___Expr56Set(value As String)
            GetValueTypeValues()
            __Expr56Set(value)
            SetValueTypeValues()
        End Sub
#End Region


#End Region
#Region "ValueType Getter/Setter"
        ''' <summary>
        ''' Loads successCount from slot 8 and result from slot 9 past the offset, then lets the
        ''' base load its own cached values; with offset 2 these are indexes 10 and 11.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            successCount = CType(GetVariableValue(8 + locationsOffset), Integer)
            result = CType(GetVariableValue(9 + locationsOffset), Boolean)
            MyBase.GetValueTypeValues()
        End Sub

        ''' <summary>
        ''' Writes both fields to the same slots they were read from, then lets the base write its
        ''' own; run GetValueTypeValues before this so the fields are not stale.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            SetVariableValue(8 + locationsOffset, successCount)
            SetVariableValue(9 + locationsOffset, result)
            MyBase.SetValueTypeValues()
        End Sub
#End Region

#Region "Validate"
        ''' <summary>
        ''' Returns False at the first slot whose name or type does not match, then hands the same
        ''' offset to the level-1 check with validateLocationCount False so that check keeps it.
        ''' Shadows hides the base member instead of overriding it, because shared methods cannot be
        ''' overridden.
        ''' </summary>
        Shadows Public Shared Function Validate(ByVal locationReferences As IList(Of LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' A list with fewer than ten entries cannot hold this level's slots; checking before
            ' any indexing makes a short list return False instead of throwing.
            If (validateLocationCount AndAlso (locationReferences.Count) < 10) Then
                Return False
            End If
            ' Takes the ten slots from the end of the list: 13 references give offset 3, with
            ' execScr expected at index 9 and result at 12. When validateLocationCount is False,
            ' the caller's offset is used as given.
            If (validateLocationCount) Then
                offset = (locationReferences.Count) - 10
            End If
            ' The constructors rely on this assignment because they subtract this count from the
            ' location count; it is set even when a later check returns False.
            expectedLocationsCount = 10
            ' Name and exact type must both match; Type IsNot compares Type objects by identity,
            ' so a type derived from ExecuteSqlScript is rejected.
            If ((locationReferences((offset + 6)).Name <> "execScr") OrElse (locationReferences((offset + 6)).Type IsNot GetType(ExecuteSqlScript))) Then
                Return False
            End If
            If ((locationReferences((offset + 7)).Name <> "tmpText") OrElse (locationReferences((offset + 7)).Type IsNot GetType(String))) Then
                Return False
            End If
            ' Value-typed slots are checked the same way; successCount must be exactly Integer.
            If ((locationReferences((offset + 8)).Name <> "successCount") OrElse (locationReferences((offset + 8)).Type IsNot GetType(Integer))) Then
                Return False
            End If
            If ((locationReferences((offset + 9)).Name <> "result") OrElse (locationReferences((offset + 9)).Type IsNot GetType(Boolean))) Then
                Return False
            End If
            ' The overall result is True only if the level-1 check also accepts the same offset.
            Return RunSqlScript_TypedDataContext1.Validate(locationReferences, False, offset)
        End Function
#End Region
    End Class
    ''' <summary>
    ''' Counterpart for expressions that only read: there are no setters and no SetValueTypeValues,
    ''' and execScr and tmpText are properties that read their slots on each access instead of
    ''' cached fields.
    ''' </summary>
    <GeneratedCodeAttribute("System.Activities", "4.0.0.0")>
    <EditorBrowsableAttribute(EditorBrowsableState.Never)>
    <BrowsableAttribute(False)>
    Private Class RunSqlScript_TypedDataContext2_ForReadOnly
        Inherits RunSqlScript_TypedDataContext1_ForReadOnly
        ''' <summary>
        ''' Start index of this context's slots; constructors asked to compute it set it through
        ''' SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer

#Region "Locations Count"
        ''' <summary>
        ''' Separate from the writable class's field of the same name; only this class's Validate
        ''' sets it.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
#End Region
#Region "Accessible Variables"
        ''' <summary>
        ''' Reads slot 6 past the offset on every access, so it reflects the current location value;
        ''' CType throws InvalidCastException if the slot holds an unrelated type.
        ''' </summary>
        Protected ReadOnly Property execScr() As ExecuteSqlScript
            Get
                Return CType(GetVariableValue(6 + locationsOffset), ExecuteSqlScript)
            End Get
        End Property
        ''' <summary>
        ''' Reads slot 7 past the offset on every access, like execScr.
        ''' </summary>
        Protected ReadOnly Property tmpText() As String
            Get
                Return CType(GetVariableValue(7 + locationsOffset), String)
            End Get
        End Property
        ''' <summary>
        ''' Cached like in the writable context but never written back, because this class has no
        ''' store step.
        ''' </summary>
        Protected successCount As Integer
        Protected result As Boolean
#End Region


        ''' <summary>
        ''' Passes False so the base does not compute its own offset, then, if asked, sets the
        ''' offset to the location count minus expectedLocationsCount; 14 locations give offset 4.
        ''' That count is 10 only after Validate has run. Before that it is 0, and the offset would
        ''' equal the full count.
        ''' </summary>
        Public Sub New(ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, False)
            If (computelocationsOffset) Then
                Me.SetLocationsOffset(((locations.Count) - expectedLocationsCount))
            End If
        End Sub
        ''' <summary>
        ''' Same offset rule as the LocationReference overload, but over runtime Location objects
        ''' and without an ActivityContext.
        ''' </summary>
        Public Sub New(ByVal locations As IList(Of Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, False)
            If (computelocationsOffset) Then
                Me.SetLocationsOffset(((locations.Count) - expectedLocationsCount))
            End If
        End Sub
        ''' <summary>
        ''' Passes the references up unchanged and sets no offset, so locationsOffset stays 0 in
        ''' this instance.
        ''' </summary>
        Public Sub New(ByVal locationReferences As IList(Of LocationReference))
            MyBase.New(locationReferences)

        End Sub
        ''' <summary>
        ''' Forwards all arguments unchanged to CompiledDataContext.GetCompiledDataContextCache and
        ''' returns its array.
        ''' </summary>
        Friend Shared Overloads Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As ActivityContext, ByVal compiledRoot As Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As CompiledDataContext()
            Return CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        ''' <summary>
        ''' Stores the offset for this level, then passes the same value down so every level indexes
        ''' from one shared start. Because it shadows, a call through a base-typed reference runs
        ''' only the base version and leaves this field untouched.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(locationsOffset)
        End Sub

#Region "Lambda Tree Expression accessors"

#Region "Lambda Expression for 'New ExecuteSqlScript()'"
        ''' <summary>
        ''' Built with Expression.New and an empty parameter array rather than a lambda literal,
        ''' giving a parameterless tree that calls ExecuteSqlScript's parameterless constructor.
        ''' </summary>
        Friend Function __Expr0GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of ExecuteSqlScript)) = Linq.Expressions.Expression.Lambda(Of Func(Of ExecuteSqlScript))(Linq.Expressions.Expression.[New](GetType(ExecuteSqlScript)), New Linq.Expressions.ParameterExpression() {})
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr0Get() As ExecuteSqlScript
            ' Creates a new instance on every call; no instance is shared between calls.
            Return New ExecuteSqlScript()
        End Function

        Public Function ValueType___Expr0Get() As ExecuteSqlScript
            GetValueTypeValues()
            Return __Expr0Get()
        End Function
#End Region

#Region "Lambda Expression for 'ScriptFilePath'"
        ''' <summary>
        ''' Tree and direct forms for reading ScriptFilePath; neither form depends on cached
        ''' value-type fields.
        ''' </summary>
        Friend Function __Expr1GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() ScriptFilePath)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr1Get() As String
            Return ScriptFilePath
        End Function

        Public Function ValueType___Expr1Get() As String
            GetValueTypeValues()
            Return __Expr1Get()
        End Function
#End Region

#Region "Lambda Expression for 'Not(String.IsNullOrWhiteSpace(ScriptText))'"
        Friend Function __Expr3GetTree() As Linq.Expressions.Expression
            ' True only when ScriptText has at least one character that is not white space:
            ' Nothing, an empty string and all-blank text all give False.
            Dim expr As Linq.Expressions.Expression(Of Func(Of Boolean)) = (Function() Not (String.IsNullOrWhiteSpace(ScriptText)))
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr3Get() As Boolean
            Return Not (String.IsNullOrWhiteSpace(ScriptText))
        End Function

        Public Function ValueType___Expr3Get() As Boolean
            GetValueTypeValues()
            Return __Expr3Get()
        End Function
#End Region

#Region "Lambda Expression for 'ScriptText'"
        Friend Function __Expr4GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() ScriptText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr4Get() As String
            Return ScriptText
        End Function

        Public Function ValueType___Expr4Get() As String
            GetValueTypeValues()
            Return __Expr4Get()
        End Function
#End Region

#Region "Lambda Expression for 'DBInfo'"
        Friend Function __Expr6GetTree() As Linq.Expressions.Expression
            ' Reads DBInfo as a DatabaseInfo for the expression that consumes the database
            ' details.
            Dim expr As Linq.Expressions.Expression(Of Func(Of DatabaseInfo)) = (Function() DBInfo)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr6Get() As DatabaseInfo
            Return DBInfo
        End Function

        Public Function ValueType___Expr6Get() As DatabaseInfo
            GetValueTypeValues()
            Return __Expr6Get()
        End Function
#End Region

#Region "Lambda Expression for 'CmdTimeout'"
        Friend Function __Expr8GetTree() As Linq.Expressions.Expression
            ' Reads CmdTimeout unchanged; no range check is made here.
            Dim expr As Linq.Expressions.Expression(Of Func(Of Integer)) = (Function() CmdTimeout)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr8Get() As Integer
            Return CmdTimeout
        End Function

        Public Function ValueType___Expr8Get() As Integer
            GetValueTypeValues()
            Return __Expr8Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr.CommandStrings.Count'"
        Friend Function __Expr10GetTree() As Linq.Expressions.Expression
            ' No null check: if execScr or its CommandStrings is Nothing, this throws
            ' NullReferenceException, unlike the guarded test in __Expr20.
            Dim expr As Linq.Expressions.Expression(Of Func(Of Integer)) = (Function() execScr.CommandStrings.Count)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr10Get() As Integer
            Return execScr.CommandStrings.Count
        End Function

        Public Function ValueType___Expr10Get() As Integer
            GetValueTypeValues()
            Return __Expr10Get()
        End Function
#End Region

#Region "Lambda Expression for 'Starte mit dem Ausführen des Scripts + ScriptFilePath'"
        Friend Function __Expr12GetTree() As Linq.Expressions.Expression
            ' Each doubled quote in the literal yields one quote character, so a ScriptFilePath of
            ' x.sql gives the German start message, then "x.sql" in quotes, then three dots.
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() "Starte mit dem Ausführen des Scripts """ + ScriptFilePath + """...")
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr12Get() As String
            Return "Starte mit dem Ausführen des Scripts """ + ScriptFilePath + """..."
        End Function

        Public Function ValueType___Expr12Get() As String
            GetValueTypeValues()
            Return __Expr12Get()
        End Function
#End Region

#Region "Lambda Expression for 'tmpText'"
        Friend Function __Expr14GetTree() As Linq.Expressions.Expression
            ' Reads tmpText through the read-only property, so the value comes straight from slot
            ' 7.
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() tmpText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr14Get() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr14Get() As String
            GetValueTypeValues()
            Return __Expr14Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr'"
        Friend Function __Expr16GetTree() As Linq.Expressions.Expression
            ' Returns the ExecuteSqlScript held in slot 6; __Expr46, __Expr50 and __Expr54 are
            ' separate entries with the same body.
            Dim expr As Linq.Expressions.Expression(Of Func(Of ExecuteSqlScript)) = (Function() execScr)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr16Get() As ExecuteSqlScript
            Return execScr
        End Function

        Public Function ValueType___Expr16Get() As ExecuteSqlScript
            GetValueTypeValues()
            Return __Expr16Get()
        End Function
#End Region

#Region "Lambda Expression for 'result'"
        Friend Function __Expr17GetTree() As Linq.Expressions.Expression
            ' Reads the cached field, which is current only after GetValueTypeValues; the
            ' ValueType form loads it first.
            Dim expr As Linq.Expressions.Expression(Of Func(Of Boolean)) = (Function() result)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr17Get() As Boolean
            Return result
        End Function

        Public Function ValueType___Expr17Get() As Boolean
            GetValueTypeValues()
            Return __Expr17Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr.ErrText'"
        Friend Function __Expr18GetTree() As Linq.Expressions.Expression
            ' Reads ErrText of the instance in slot 6 and throws NullReferenceException if execScr
            ' is Nothing; __Expr19 is a separate entry with the same body.
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() execScr.ErrText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr18Get() As String
            Return execScr.ErrText
        End Function

        Public Function ValueType___Expr18Get() As String
            GetValueTypeValues()
            Return __Expr18Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr.ErrText'"
        Friend Function __Expr19GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() execScr.ErrText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr19Get() As String
            Return execScr.ErrText
        End Function

        Public Function ValueType___Expr19Get() As String
            GetValueTypeValues()
            Return __Expr19Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr.CommandStrings IsNot Nothing AndAlso execScr.CommandStrings.Count > 0'"
        Friend Function __Expr20GetTree() As Linq.Expressions.Expression
            ' Builds the tree by hand: getters for execScr and CommandStrings come from
            ' reflection, and CommandStrings is converted to Object so it can be compared with a
            ' Nothing constant. The Count getter comes from ReadOnlyCollection(Of String), which
            ' ties the tree to that collection type. AndAlso keeps Count from being read when the
            ' first test fails.
            Dim expr As Linq.Expressions.Expression(Of Func(Of Boolean)) = Linq.Expressions.Expression.Lambda(Of Func(Of Boolean))(Linq.Expressions.Expression.AndAlso(Linq.Expressions.Expression.NotEqual(Linq.Expressions.Expression.Convert(Linq.Expressions.Expression.[Property](Linq.Expressions.Expression.[Property](Linq.Expressions.Expression.Constant(Me, GetType(RunSqlScript_TypedDataContext2_ForReadOnly)), GetType(RunSqlScript_TypedDataContext2_ForReadOnly).GetMethod("get_execScr", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public, Nothing, New Type() {}, Nothing)), GetType(ExecuteSqlScript).GetMethod("get_CommandStrings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public, Nothing, New Type() {}, Nothing)), GetType(Object)), Linq.Expressions.Expression.Constant(Nothing, GetType(Object)), False, Nothing), Linq.Expressions.Expression.GreaterThan(Linq.Expressions.Expression.[Property](Linq.Expressions.Expression.[Property](Linq.Expressions.Expression.[Property](Linq.Expressions.Expression.Constant(Me, GetType(RunSqlScript_TypedDataContext2_ForReadOnly)), GetType(RunSqlScript_TypedDataContext2_ForReadOnly).GetMethod("get_execScr", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public, Nothing, New Type() {}, Nothing)), GetType(ExecuteSqlScript).GetMethod("get_CommandStrings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public, Nothing, New Type() {}, Nothing)), GetType(ReadOnlyCollection(Of String)).GetMethod("get_Count", New Type() {})), Linq.Expressions.Expression.Constant(0, GetType(Integer)), False, Nothing)), New Linq.Expressions.ParameterExpression() {})
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr20Get() As Boolean
            ' Short-circuits, so Nothing gives False without touching Count, and an empty
            ' collection gives False as well.
            Return execScr.CommandStrings IsNot Nothing AndAlso execScr.CommandStrings.Count > 0
        End Function

        Public Function ValueType___Expr20Get() As Boolean
            GetValueTypeValues()
            Return __Expr20Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr.CommandStrings'"
        Friend Function __Expr21GetTree() As Linq.Expressions.Expression
            ' Returns the collection typed as IEnumerable(Of String), so consumers can only
            ' enumerate it.
            Dim expr As Linq.Expressions.Expression(Of Func(Of IEnumerable(Of String))) = (Function() execScr.CommandStrings)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr21Get() As IEnumerable(Of String)
            Return execScr.CommandStrings
        End Function

        Public Function ValueType___Expr21Get() As IEnumerable(Of String)
            GetValueTypeValues()
            Return __Expr21Get()
        End Function
#End Region

#Region "Lambda Expression for 'successCount > 0'"
        Friend Function __Expr44GetTree() As Linq.Expressions.Expression
            ' Reads successCount as a field found by reflection with NonPublic and Instance flags,
            ' which match only while the field is Protected or narrower. Made Public or renamed,
            ' GetField returns Nothing and Expression.Field throws.
            Dim expr As Linq.Expressions.Expression(Of Func(Of Boolean)) = Linq.Expressions.Expression.Lambda(Of Func(Of Boolean))(Linq.Expressions.Expression.GreaterThan(Linq.Expressions.Expression.Field(Linq.Expressions.Expression.Constant(Me, GetType(RunSqlScript_TypedDataContext2_ForReadOnly)), GetType(RunSqlScript_TypedDataContext2_ForReadOnly).GetField("successCount", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)), Linq.Expressions.Expression.Constant(0, GetType(Integer)), False, Nothing), New Linq.Expressions.ParameterExpression() {})
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr44Get() As Boolean
            ' Uses the cached count: 0 or a negative value gives False, and 3 gives True.
            Return successCount > 0
        End Function

        Public Function ValueType___Expr44Get() As Boolean
            GetValueTypeValues()
            Return __Expr44Get()
        End Function
#End Region

#Region "Lambda Expression for 'IsTest'"
        Friend Function __Expr45GetTree() As Linq.Expressions.Expression
            ' Reads IsTest for the branch that separates a test run from a real run.
            Dim expr As Linq.Expressions.Expression(Of Func(Of Boolean)) = (Function() IsTest)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr45Get() As Boolean
            Return IsTest
        End Function

        Public Function ValueType___Expr45Get() As Boolean
            GetValueTypeValues()
            Return __Expr45Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr'"
        Friend Function __Expr46GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of ExecuteSqlScript)) = (Function() execScr)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr46Get() As ExecuteSqlScript
            Return execScr
        End Function

        Public Function ValueType___Expr46Get() As ExecuteSqlScript
            GetValueTypeValues()
            Return __Expr46Get()
        End Function
#End Region

#Region "Lambda Expression for '""Test erfolgreich!"" + vbNewLine + ""Änderungen wurden zurückgesetzt/verworfen!""'"
        Friend Function __Expr47GetTree() As Linq.Expressions.Expression
            ' Two sentences joined by vbNewLine: the test succeeded, and the changes were rolled
            ' back or discarded.
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() "Test erfolgreich!" + vbNewLine + "Änderungen wurden zurückgesetzt/verworfen!")
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr47Get() As String
            Return "Test erfolgreich!" + vbNewLine + "Änderungen wurden zurückgesetzt/verworfen!"
        End Function

        Public Function ValueType___Expr47Get() As String
            GetValueTypeValues()
            Return __Expr47Get()
        End Function
#End Region

#Region "Lambda Expression for 'tmpText'"
        Friend Function __Expr49GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() tmpText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr49Get() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr49Get() As String
            GetValueTypeValues()
            Return __Expr49Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr'"
        Friend Function __Expr50GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of ExecuteSqlScript)) = (Function() execScr)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr50Get() As ExecuteSqlScript
            Return execScr
        End Function

        Public Function ValueType___Expr50Get() As ExecuteSqlScript
            GetValueTypeValues()
            Return __Expr50Get()
        End Function
#End Region

#Region "Lambda Expression for '""Script erfolgreich ausgeführt"" + vbNewLine + ""Änderungen wurden akzeptiert/übernommen!""'"
        Friend Function __Expr51GetTree() As Linq.Expressions.Expression
            ' Two-line message: the script ran successfully and the changes were accepted.
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() "Script erfolgreich ausgeführt" + vbNewLine + "Änderungen wurden akzeptiert/übernommen!")
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr51Get() As String
            Return "Script erfolgreich ausgeführt" + vbNewLine + "Änderungen wurden akzeptiert/übernommen!"
        End Function

        Public Function ValueType___Expr51Get() As String
            GetValueTypeValues()
            Return __Expr51Get()
        End Function
#End Region

#Region "Lambda Expression for 'tmpText'"
        Friend Function __Expr53GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() tmpText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr53Get() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr53Get() As String
            GetValueTypeValues()
            Return __Expr53Get()
        End Function
#End Region

#Region "Lambda Expression for 'execScr'"
        Friend Function __Expr54GetTree() As Linq.Expressions.Expression
            Dim expr As Linq.Expressions.Expression(Of Func(Of ExecuteSqlScript)) = (Function() execScr)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr54Get() As ExecuteSqlScript
            Return execScr
        End Function

        Public Function ValueType___Expr54Get() As ExecuteSqlScript
            GetValueTypeValues()
            Return __Expr54Get()
        End Function
#End Region

#Region "Lambda Expression for '""Es wurden keine Commands ausgeführt."" + vbNewLine + ""Es wurden keine Änderungen vorgenommen.""'"
        Friend Function __Expr55GetTree() As Linq.Expressions.Expression
            ' Two-line message: no commands were run and nothing was changed.
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() "Es wurden keine Commands ausgeführt." + vbNewLine + "Es wurden keine Änderungen vorgenommen.")
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr55Get() As String
            Return "Es wurden keine Commands ausgeführt." + vbNewLine + "Es wurden keine Änderungen vorgenommen."
        End Function

        Public Function ValueType___Expr55Get() As String
            GetValueTypeValues()
            Return __Expr55Get()
        End Function
#End Region

#Region "Lambda Expression for 'tmpText'"
        Friend Function __Expr57GetTree() As Linq.Expressions.Expression
            ' Last tmpText reader in this context; it is read from slot 7 like the others.
            Dim expr As Linq.Expressions.Expression(Of Func(Of String)) = (Function() tmpText)
            Return RewriteExpressionTree(expr)
        End Function
        <System.Diagnostics.DebuggerHidden()>
        Public Function __Expr57Get() As String
            Return tmpText
        End Function

        Public Function ValueType___Expr57Get() As String
            GetValueTypeValues()
            Return __Expr57Get()
        End Function
#End Region


#End Region
#Region "ValueType Getter"
        ''' <summary>
        ''' Loads the same two slots as the writable context; with no store step here, the fields
        ''' are only read.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            successCount = CType(GetVariableValue(8 + locationsOffset), Integer)
            result = CType(GetVariableValue(9 + locationsOffset), Boolean)
            MyBase.GetValueTypeValues()
        End Sub
#End Region

#Region "Validate"
        ''' <summary>
        ''' Same slot checks and offset rule as the writable Validate, but chained to the level-1
        ''' read-only check.
        ''' </summary>
        Shadows Public Shared Function Validate(ByVal locationReferences As IList(Of LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count) < 10) Then
                Return False
            End If
            If (validateLocationCount) Then
                offset = (locationReferences.Count) - 10
            End If
            ' Sets this class's own shared count, which its constructors subtract from the
            ' location count.
            expectedLocationsCount = 10
            If ((locationReferences((offset + 6)).Name <> "execScr") OrElse (locationReferences((offset + 6)).Type IsNot GetType(ExecuteSqlScript))) Then
                Return False
            End If
            If ((locationReferences((offset + 7)).Name <> "tmpText") OrElse (locationReferences((offset + 7)).Type IsNot GetType(String))) Then
                Return False
            End If
            If ((locationReferences((offset + 8)).Name <> "successCount") OrElse (locationReferences((offset + 8)).Type IsNot GetType(Integer))) Then
                Return False
            End If
            If ((locationReferences((offset + 9)).Name <> "result") OrElse (locationReferences((offset + 9)).Type IsNot GetType(Boolean))) Then
                Return False
            End If
            Return RunSqlScript_TypedDataContext1_ForReadOnly.Validate(locationReferences, False, offset)
        End Function
#End Region
    End Class
    <GeneratedCodeAttribute("System.Activities", "4.0.0.0")>
    <EditorBrowsableAttribute(EditorBrowsableState.Never)>
    <BrowsableAttribute(False)>
    Partial Private Class RunSqlScript_TypedDataContext3
        Inherits RunSqlScript_TypedDataContext2
        ''' <summary>
        ''' Start index of this level's slots, kept apart from the field of the same name in
        ''' RunSqlScript_TypedDataContext2.
        ''' </summary>
        Private locationsOffset As Integer

#Region "Locations Count"
        ''' <summary>
        ''' This class's own shared count, separate from the level-2 one; the constructor subtracts
        ''' it from the location count.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
#End Region

        ''' <summary>
        ''' Passes False so the level-2 constructor does not compute an offset, then, if asked,
        ''' computes one from this class's own count and applies it through SetLocationsOffset.
        ''' </summary>
        Public Sub New(ByVal locations As IList(Of LocationReference), ByVal activityContext As ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, False)
            If (computelocationsOffset) Then
                Me.SetLocationsOffset(((locations.Count) - expectedLocationsCount))
            End If
        End Sub

    End Class

End Class
