Imports System.Activities
Imports System.Activities.XamlIntegration
Imports DBMigration.SqlScriptGenerator

Partial Public Class RunSqlScript
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot

    ''' <summary>
    ''' Set the first time InitializeComponent runs and never cleared, so the embedded XAML is
    ''' applied to this instance at most once, whether the constructor or EndInit gets there first.
    ''' </summary>
    Private _contentLoaded As Boolean

    ''' <summary>
    ''' Guards EndInit separately from _contentLoaded, so a repeated EndInit returns before it even
    ''' reaches InitializeComponent.
    ''' </summary>
    Private _isInitialized As Boolean

    ''' <summary>
    ''' Construction already loads the XAML, so a later EndInit on this instance only sets
    ''' _isInitialized; the InitializeComponent call it makes finds _contentLoaded set and returns
    ''' at once.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' The activity's arguments, variables and body come from the embedded resource here;
        ' without this call the instance would have no workflow definition behind the compiled
        ' expressions below.
        Me.InitializeComponent
    End Sub

    ''' <summary>
    ''' Builds the activity from RunSqlScript.xaml, which is embedded in the assembly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XamlBuildTask", "4.0.0.0")>  _
    Public Sub InitializeComponent()
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = true
        Using initializeXaml As System.IO.Stream = GetType(RunSqlScript).Assembly.GetManifestResourceStream("DBMigration.RunSqlScript.xaml")
            System.Activities.XamlIntegration.ActivityXamlServices.InitializeComponent(Me, initializeXaml)
        End Using
    End Sub

    ''' <summary>
    ''' Nothing has to be prepared before the members are set, so this is empty; all work happens in
    ''' EndInit.
    ''' </summary>
    Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    ''' <summary>
    ''' The XAML loading path calls this after it has set members, and it makes sure the definition
    ''' is loaded even if that path skipped the constructor's call.
    ''' </summary>
    Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        ' A second EndInit returns here, so it cannot apply the resource again.
        If _isInitialized Then
            Return
        End If
        _isInitialized = true
        ' InitializeComponent has its own _contentLoaded check, so this is harmless when the
        ' constructor already ran it.
        Me.InitializeComponent
    End Sub

    ''' <summary>
    ''' The runtime offers each expression's source text, whether it must be writable, and the
    ''' in-scope location references. This maps them to the numeric id that InvokeExpression's
    ''' Select Case evaluates, so each id set here must name the case with the same meaning and the
    ''' same data context class. Checks run top to bottom and the first match wins, so the order of
    ''' the checks decides the id whenever two of them could accept the same input.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function CanExecuteExpression(expressionText As String, isReference As Boolean, locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByRef expressionId As Integer) As Boolean Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.CanExecuteExpression
        ' A check needs all three conditions: the reference flag, the exact source text, and a
        ' location layout accepted by that context's Validate. isReference False asks for a value,
        ' which matches the ForReadOnly classes. True asks for an assignable target, which
        ' InvokeExpression serves through GetLocation with a getter and setter pair.
        If ((isReference = false)  _
                    AndAlso (expressionText = "New ExecuteSqlScript()")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' Id 0 is evaluated in InvokeExpression by building a new ExecuteSqlScript, so each
            ' evaluation yields a fresh instance.
            expressionId = 0
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "ScriptFilePath")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 1
            Return true
        End If
        ' This text also appears below with isReference False. The flag alone separates the
        ' writable id 2 from plain reads of the same property.
        If ((isReference = true)  _
                    AndAlso (expressionText = "execScr.ScriptFilePath")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 2
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Not String.IsNullOrWhiteSpace(ScriptText)")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 3
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "ScriptText")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 4
            Return true
        End If
        ' With isReference True and context 2, this is the target that receives the script text
        ' read by id 4.
        If ((isReference = true)  _
                    AndAlso (expressionText = "execScr.SqlScriptText")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 5
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "DBInfo")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 6
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "execScr.DBInfo")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 7
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "CmdTimeout")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 8
            Return true
        End If
        ' The workflow's timeout value read by id 8 is written into the script object through this
        ' writable id.
        If ((isReference = true)  _
                    AndAlso (expressionText = "execScr.CmdTimeout")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 9
            Return true
        End If
        ' Reading Count here assumes CommandStrings is not Nothing. Evaluating it when the list is
        ' Nothing raises a NullReferenceException, unlike id 20, which tests for Nothing first.
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr.CommandStrings.Count")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 10
            Return true
        End If
        ' CommandsCount is the target for the count produced by id 10. Both ids use context 2's
        ' layout.
        If ((isReference = true)  _
                    AndAlso (expressionText = "CommandsCount")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 11
            Return true
        End If
        ' The text is compared character for character against the VB source of the expression,
        ' including doubled quotes inside string literals. Any edit to the expression in the XAML,
        ' even to spacing or wording, stops the match, and the runtime then gets False below.
        If ((isReference = false)  _
                    AndAlso (expressionText = """Starte mit dem Ausführen des Scripts """""" + ScriptFilePath + """"""...""")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 12
            Return true
        End If
        ' The same name "tmpText" appears as both reference and value, and in context 2 and
        ' context 4. The flag and the Validate call used in each check pick which id the runtime
        ' gets.
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 13
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 14
            Return true
        End If
        ' "result" maps to several ids: written in context 2 (15), read in context 2 (17), read in
        ' context 3 (22), written in context 4 (23 and 29), and read in context 4 (33). The
        ' location layout in scope decides which one applies.
        If ((isReference = true)  _
                    AndAlso (expressionText = "result")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 15
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 16
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "result")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 17
            Return true
        End If
        ' Ids 18 and 19 use identical conditions. With the same inputs this check always answers
        ' before the next one is tried.
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr.ErrText")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 18
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr.ErrText")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 19
            Return true
        End If
        ' AndAlso short-circuits, so Count is read only when CommandStrings is not Nothing. An
        ' empty or missing list both give False.
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr.CommandStrings IsNot Nothing AndAlso execScr.CommandStrings.Count > 0")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 20
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr.CommandStrings")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 21
            Return true
        End If
        ' This is the only check against context 3's read-only layout, which adds the cmd slot to
        ' context 2's layout.
        If ((isReference = false)  _
                    AndAlso (expressionText = "result")  _
                    AndAlso RunSqlScript_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 22
            Return true
        End If
        ' From here the checks use context 4's layout, which has cmd plus recAffected and time.
        ' These expressions are valid only where those variables are in scope.
        If ((isReference = true)  _
                    AndAlso (expressionText = "result")  _
                    AndAlso RunSqlScript_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 23
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "cmd")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 24
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 25
            Return true
        End If
        ' Evaluating id 26 calls ExecuteCommand on the script object. It is not a pure read, and
        ' each evaluation runs the call once.
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr.ExecuteCommand(tmpText)")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 26
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "recAffected")  _
                    AndAlso RunSqlScript_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 27
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "True")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 28
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "result")  _
                    AndAlso RunSqlScript_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 29
            Return true
        End If
        ' Id 30 captures the current local time of day. Id 31, the writable "time" below, is where
        ' it is stored so that id 34 can measure elapsed time.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Date.Now.TimeOfDay")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 30
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "time")  _
                    AndAlso RunSqlScript_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 31
            Return true
        End If
        ' Context 5 is used only for this message. Its layout supplies the exception variable that
        ' this text reads.
        If ((isReference = false)  _
                    AndAlso (expressionText = """Cmd Execute Error: "" & exception.Message & ControlChars.CrLf & ""StackTrace: "" & exception.StackTrace")  _
                    AndAlso RunSqlScript_TypedDataContext5_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 32
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "result")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 33
            Return true
        End If
        ' Id 34 combines recAffected with the elapsed time since "time" was set, so it is
        ' meaningful only after ids 27 and 31 have stored values in the same context.
        If ((isReference = false)  _
                    AndAlso (expressionText = """Command ausgeführt: "" & recAffected.ToString() & "" Datensätze, "" & (Date.Now.TimeOfDay - time).TotalMilliseconds.ToString(""N0"") & "" ms""")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 34
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 35
            Return true
        End If
        ' Id 36 only computes the incremented value. Storing it needs the writable id 37 that
        ' follows.
        If ((isReference = false)  _
                    AndAlso (expressionText = "successCount + 1")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 36
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "successCount")  _
                    AndAlso RunSqlScript_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 37
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 38
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 39
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr.ErrText & ControlChars.CrLf & ControlChars.CrLf & ""Änderungen wurden verworfen!""")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 40
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 41
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 42
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "New InvalidOperationException(tmpText)")  _
                    AndAlso RunSqlScript_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 43
            Return true
        End If
        ' This check and the ones after it go back to context 2's layout, so they apply outside
        ' the per-command scope where cmd, recAffected and time do not exist.
        If ((isReference = false)  _
                    AndAlso (expressionText = "successCount > 0")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 44
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "IsTest")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 45
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 46
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Test erfolgreich!"" + vbNewLine + ""Änderungen wurden zurückgesetzt/verworfen!""")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 47
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 48
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 49
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 50
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Script erfolgreich ausgeführt"" + vbNewLine + ""Änderungen wurden akzeptiert/übernommen!""")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 51
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 52
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 53
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "execScr")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 54
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Es wurden keine Commands ausgeführt."" + vbNewLine + ""Es wurden keine Änderungen vorgenommen.""")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 55
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 56
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 57
            Return true
        End If
        ' No check matched, so the id is set to -1 and False tells the runtime this root has no
        ' compiled code for the expression.
        expressionId = -1
        Return false
    End Function

    ''' <summary>
    ''' Resolves the references through the activity context and evaluates with the locations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function InvokeExpression(ByVal expressionId As Integer, ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext) As Object Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        ' Each reference is resolved to its Location in the given context, and the list keeps the
        ' same order. The data contexts read slots by index, so the order is what lets them find
        ' each variable. ToList produces an IList for the other overload, which does the actual
        ' dispatch by id.
        Return Me.InvokeExpression(expressionId, locations.Select(Function(reference) reference.GetLocation(activityContext)).ToList())
    End Function

    Partial Private Class RunSqlScript_TypedDataContext3
        ''' <summary>
        ''' cmd is read and written straight through slot 10 plus the offset, not through a cached
        ''' field. Unlike recAffected and time in context 4, it needs no GetValueTypeValues call to
        ''' be current.
        ''' </summary>
        Protected Property cmd() As String
            Get
                Return CType(Me.GetVariableValue((10 + Me.locationsOffset)),String)
            End Get
            Set(ByVal value As String)
                Me.SetVariableValue((10 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' False is passed to the base so that it does not compute an offset from its own shorter
        ''' layout. The offset is then count minus this class's expected count. With 11 locations
        ''' and 11 expected, the offset is 0 and cmd is read at index 10. expectedLocationsCount is
        ''' assigned only in Validate, so this relies on Validate having run first; before that the
        ''' shared field still holds zero.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' This overload only records the references and computes no offset. Slot reads rely on
        ''' offsets set by one of the other constructors.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Shadows gives this class its own helper of the same name. It forwards to the library's
        ''' CompiledDataContext cache lookup with the arguments unchanged.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Every class in the chain keeps its own private locationsOffset. Forwarding to the base
        ''' makes each level read its slots with the same offset; without it, base members would
        ''' read from index 0 upward.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' This checks only the slot this class adds, then asks context 2 to check the earlier
        ''' slots at the same offset. Example: 14 references give offset 3, so cmd must sit at index
        ''' 13 and context 2 checks its slots starting from 3.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' A list shorter than 11 cannot hold slot 10 at all, so it is rejected before any
            ' index is read.
            If (validateLocationCount AndAlso (locationReferences.Count < 11)) Then
                Return false
            End If
            ' Only the outermost call works the offset out from the tail. Nested calls pass False
            ' and keep the offset they are given, so every level lines up with the end of the
            ' list.
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 11)
            End If
            ' Setting this shared count here is what the constructors later subtract from the
            ' location count.
            expectedLocationsCount = 11
            If ((locationReferences((offset + 10)).Name <> "cmd")  _
                        OrElse (Not (locationReferences((offset + 10)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            ' Slots 0 to 9 must also carry context 2's names and types, or the whole layout is
            ' rejected.
            Return RunSqlScript_TypedDataContext2.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only context of the loop over the commands: cmd in slot 10 after the layout of context 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class RunSqlScript_TypedDataContext3_ForReadOnly
        Inherits RunSqlScript_TypedDataContext2_ForReadOnly

        ''' <summary>
        ''' This is this level's copy of the offset, kept in step with the base classes by
        ''' SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' This is shared by all instances and written by Validate. The constructors read it when
        ''' asked to compute the offset.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' A read-only view of slot 10. Expressions compiled against this class can read cmd but
        ''' have no setter to write it.
        ''' </summary>
        Protected ReadOnly Property cmd() As String
            Get
                Return CType(Me.GetVariableValue((10 + Me.locationsOffset)),String)
            End Get
        End Property

        ''' <summary>
        ''' This overload resolves locations through an activity context. It passes False to the
        ''' base so that only this level's expected count decides the offset.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' This is the overload InvokeExpression uses for id 22. With 11 locations the offset is 0,
        ''' and with 12 it is 1.
        ''' </summary>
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
        ''' This forwards to the library cache lookup, shadowing the base helper of the same name.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' The offset is stored here first and then passed down, so the inherited result and cmd
        ''' members read with it too.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Returns the expression-tree form of the same lambda that __Expr22Get runs. If one of the
        ''' two changes, the other must change with it.
        ''' </summary>
        Friend Function __Expr22GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.result
            Return RewriteExpressionTree(expressionTree)
        End Function

        ''' <summary>
        ''' DebuggerHidden lets the debugger step over this body.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr22Get() As Boolean
            Return Me.result
        End Function

        ''' <summary>
        ''' Value-type variables are refreshed from their locations first, so result reflects the
        ''' workflow's current value rather than a stale field.
        ''' </summary>
        Public Function ValueType___Expr22Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr22Get
        End Function

        ''' <summary>
        ''' Same scheme as the writable class: 11 references at minimum, cmd as a String at slot 10,
        ''' then the read-only context 2 check at the same offset.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 11)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 11)
            End If
            expectedLocationsCount = 11
            If ((locationReferences((offset + 10)).Name <> "cmd")  _
                        OrElse (Not (locationReferences((offset + 10)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            Return RunSqlScript_TypedDataContext2_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Context of one command: recAffected and time in slots 11 and 12 after the layout of context 3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class RunSqlScript_TypedDataContext4
        Inherits RunSqlScript_TypedDataContext3

        ''' <summary>
        ''' This level's copy of the offset. GetValueTypeValues and SetValueTypeValues use it to
        ''' find slots 11 and 12.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Assigned to 13 by Validate, because this layout has slots 0 to 12.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' A field copy of slot 11, not a live location. It is current only after
        ''' GetValueTypeValues, and a change reaches the workflow only through SetValueTypeValues.
        ''' </summary>
        Protected recAffected As Integer

        ''' <summary>
        ''' A field copy of slot 12, the time of day captured before a command runs. It follows the
        ''' same load and store rules as recAffected.
        ''' </summary>
        Protected time As System.TimeSpan

        ''' <summary>
        ''' False goes to context 3's constructor, and the offset is then computed once against 13.
        ''' For example, 15 locations give offset 2, so recAffected is read at index 13 and time at
        ''' 14.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' InvokeExpression uses this overload for the writable ids 23 to 41. The offset comes from
        ''' how many locations precede this layout.
        ''' </summary>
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
        ''' This forwards unchanged to the library's cache lookup, shadowing the helpers of the
        ''' classes it inherits from.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Passing the offset down keeps cmd in context 3 and the context 2 members aligned with
        ''' recAffected and time.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' This level's two slots are copied first, then the base classes refresh theirs. With 13
        ''' locations and offset 0, recAffected comes from index 11 and time from index 12.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.recAffected = CType(Me.GetVariableValue((11 + Me.locationsOffset)),Integer)
            Me.time = CType(Me.GetVariableValue((12 + Me.locationsOffset)),System.TimeSpan)
            MyBase.GetValueTypeValues
        End Sub

        ''' <summary>
        ''' This writes both fields back to their slots and then lets the bases write theirs. It
        ''' writes every field, not only the one just assigned.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue((11 + Me.locationsOffset), Me.recAffected)
            Me.SetVariableValue((12 + Me.locationsOffset), Me.time)
            MyBase.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree form of __Expr23Get. result is inherited from the context 2 chain.
        ''' </summary>
        Friend Function __Expr23GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.result
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr23Get() As Boolean
            Return Me.result
        End Function

        ''' <summary>
        ''' The load comes first, so a read never returns the field's default of False when the
        ''' workflow holds True.
        ''' </summary>
        Public Function ValueType___Expr23Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr23Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr23Set(ByVal value As Boolean)
            Me.result = value
        End Sub

        ''' <summary>
        ''' The order is load, assign, store. Skipping the load would make the store write default
        ''' values over slots 11 and 12, for example recAffected 0 and time TimeSpan.Zero, even
        ''' though only result was assigned.
        ''' </summary>
        Public Sub ValueType___Expr23Set(ByVal value As Boolean)
            Me.GetValueTypeValues
            Me.__Expr23Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Id 25 serves tmpText as a writable target inside the per-command scope.
        ''' </summary>
        Friend Function __Expr25GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr25Get() As String
            Return Me.tmpText
        End Function

        Public Function ValueType___Expr25Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr25Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr25Set(ByVal value As String)
            Me.tmpText = value
        End Sub

        ''' <summary>
        ''' The load, assign and store sequence keeps recAffected and time unchanged while tmpText
        ''' takes the new value.
        ''' </summary>
        Public Sub ValueType___Expr25Set(ByVal value As String)
            Me.GetValueTypeValues
            Me.__Expr25Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Id 27 is the target that receives the count of affected records.
        ''' </summary>
        Friend Function __Expr27GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.recAffected
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr27Get() As Integer
            Return Me.recAffected
        End Function

        Public Function ValueType___Expr27Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr27Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr27Set(ByVal value As Integer)
            Me.recAffected = value
        End Sub

        ''' <summary>
        ''' Example: assigning 5 sets the field to 5, and the store then writes 5 into slot 11 plus
        ''' the offset, where id 34 later reads it.
        ''' </summary>
        Public Sub ValueType___Expr27Set(ByVal value As Integer)
            Me.GetValueTypeValues
            Me.__Expr27Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Id 29 is a second writable "result" in context 4. It shares its getter and setter shape
        ''' with id 23.
        ''' </summary>
        Friend Function __Expr29GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.result
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr29Get() As Boolean
            Return Me.result
        End Function

        Public Function ValueType___Expr29Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr29Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr29Set(ByVal value As Boolean)
            Me.result = value
        End Sub

        ''' <summary>
        ''' It uses the same load, assign and store sequence, so a Boolean write cannot reset the
        ''' stored record count or start time.
        ''' </summary>
        Public Sub ValueType___Expr29Set(ByVal value As Boolean)
            Me.GetValueTypeValues
            Me.__Expr29Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Id 31 is the writable "time". It receives the time of day from id 30 before a command
        ''' runs.
        ''' </summary>
        Friend Function __Expr31GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.TimeSpan)) = Function() Me.time
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr31Get() As System.TimeSpan
            Return Me.time
        End Function

        Public Function ValueType___Expr31Get() As System.TimeSpan
            Me.GetValueTypeValues
            Return Me.__Expr31Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr31Set(ByVal value As System.TimeSpan)
            Me.time = value
        End Sub

        ''' <summary>
        ''' After this sequence, slot 12 holds the new start time, and id 34 subtracts it from the
        ''' current time of day.
        ''' </summary>
        Public Sub ValueType___Expr31Set(ByVal value As System.TimeSpan)
            Me.GetValueTypeValues
            Me.__Expr31Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Id 35 is another writable tmpText in context 4, built the same way as ids 25 and 41.
        ''' </summary>
        Friend Function __Expr35GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr35Get() As String
            Return Me.tmpText
        End Function

        Public Function ValueType___Expr35Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr35Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr35Set(ByVal value As String)
            Me.tmpText = value
        End Sub

        Public Sub ValueType___Expr35Set(ByVal value As String)
            Me.GetValueTypeValues
            Me.__Expr35Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Id 37 receives the value computed by id 36, so the count grows by one per store.
        ''' </summary>
        Friend Function __Expr37GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.successCount
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr37Get() As Integer
            Return Me.successCount
        End Function

        Public Function ValueType___Expr37Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr37Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr37Set(ByVal value As Integer)
            Me.successCount = value
        End Sub

        ''' <summary>
        ''' Example: with successCount at 2, id 36 yields 3, and this setter stores 3 and writes the
        ''' value-type fields back.
        ''' </summary>
        Public Sub ValueType___Expr37Set(ByVal value As Integer)
            Me.GetValueTypeValues
            Me.__Expr37Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Id 41 is a third writable tmpText in context 4 and is served the same way as ids 25 and
        ''' 35.
        ''' </summary>
        Friend Function __Expr41GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr41Get() As String
            Return Me.tmpText
        End Function

        Public Function ValueType___Expr41Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr41Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr41Set(ByVal value As String)
            Me.tmpText = value
        End Sub

        Public Sub ValueType___Expr41Set(ByVal value As String)
            Me.GetValueTypeValues
            Me.__Expr41Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' This checks slot 11 as an Integer named recAffected and slot 12 as a TimeSpan named
        ''' time, then hands the same offset to context 3's check of cmd and the slots before it.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' Fewer than 13 references cannot reach slot 12, so the list is rejected before any
            ' index is read.
            If (validateLocationCount AndAlso (locationReferences.Count < 13)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 13)
            End If
            ' This count is what the constructors subtract. For example, 13 references give offset
            ' 0.
            expectedLocationsCount = 13
            If ((locationReferences((offset + 11)).Name <> "recAffected")  _
                        OrElse (Not (locationReferences((offset + 11)).Type Is GetType(Integer)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 12)).Name <> "time")  _
                        OrElse (Not (locationReferences((offset + 12)).Type Is GetType(System.TimeSpan)) = true)) Then
                Return false
            End If
            Return RunSqlScript_TypedDataContext3.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    Partial Private Class RunSqlScript_TypedDataContext4_ForReadOnly
        ''' <summary>
        ''' False stops the base from computing an offset against its own smaller expected count.
        ''' The offset here is set once for the whole chain.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' This is the overload InvokeExpression uses for the read-only ids 24 to 43.
        ''' </summary>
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
        ''' This forwards to the library cache lookup, shadowing the helper of the same name in its
        ''' base classes.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' The offset is stored here and pushed down, so cmd, tmpText, execScr and the value-type
        ''' fields all read from the same shifted positions.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Id 24 reads cmd through the read-only property inherited from context 3.
        ''' </summary>
        Friend Function __Expr24GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.cmd
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr24Get() As String
            Return Me.cmd
        End Function

        Public Function ValueType___Expr24Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr24Get
        End Function

        ''' <summary>
        ''' This tree and __Expr26Get must describe the same call. The argument passed is tmpText,
        ''' not cmd.
        ''' </summary>
        Friend Function __Expr26GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.execScr.ExecuteCommand(Me.tmpText)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr26Get() As Integer
            ' Evaluating this calls ExecuteCommand and returns its Integer result. If execScr is
            ' Nothing, the call raises a NullReferenceException.
            Return Me.execScr.ExecuteCommand(Me.tmpText)
        End Function

        ''' <summary>
        ''' Fields are refreshed first, so the call sees the current execScr and tmpText values.
        ''' </summary>
        Public Function ValueType___Expr26Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr26Get
        End Function

        ''' <summary>
        ''' A constant True, still served through the compiled context so that the runtime can treat
        ''' it like the other expressions.
        ''' </summary>
        Friend Function __Expr28GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() True
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr28Get() As Boolean
            Return True
        End Function

        Public Function ValueType___Expr28Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr28Get
        End Function

        ''' <summary>
        ''' Date.Now.TimeOfDay is local time since midnight, so it carries no date part.
        ''' </summary>
        Friend Function __Expr30GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.TimeSpan)) = Function() Date.Now.TimeOfDay
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr30Get() As System.TimeSpan
            ' Each evaluation reads the clock anew, so two evaluations give different values.
            Return Date.Now.TimeOfDay
        End Function

        Public Function ValueType___Expr30Get() As System.TimeSpan
            Me.GetValueTypeValues
            Return Me.__Expr30Get
        End Function

        ''' <summary>
        ''' Id 33 reads result in the per-command scope, while ids 23 and 29 write it.
        ''' </summary>
        Friend Function __Expr33GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.result
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr33Get() As Boolean
            Return Me.result
        End Function

        Public Function ValueType___Expr33Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr33Get
        End Function

        ''' <summary>
        ''' The tree form must stay in step with __Expr34Get. Both depend on recAffected and time
        ''' having been loaded.
        ''' </summary>
        Friend Function __Expr34GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() "Command ausgeführt: " & Me.recAffected.ToString() & " Datensätze, " & (Date.Now.TimeOfDay - Me.time).TotalMilliseconds.ToString("N0") & " ms"
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr34Get() As String
            ' Example: recAffected 3, time 10:00:00.000 and now 10:00:01.2344 give 1234.4 ms,
            ' which N0 formats as "1,234" under an en-US culture. The number format follows the
            ' current culture. If midnight passes between the two readings, TimeOfDay restarts and
            ' the difference comes out negative.
            Return "Command ausgeführt: " & Me.recAffected.ToString() & " Datensätze, " & (Date.Now.TimeOfDay - Me.time).TotalMilliseconds.ToString("N0") & " ms"
        End Function

        ''' <summary>
        ''' The load is essential here, because the message reads the recAffected and time fields,
        ''' which are copies of slots 11 and 12.
        ''' </summary>
        Public Function ValueType___Expr34Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr34Get
        End Function

        ''' <summary>
        ''' Id 36 only computes successCount plus one and does not store it. For example, 0 becomes
        ''' 1.
        ''' </summary>
        Friend Function __Expr36GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() (Me.successCount + 1)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr36Get() As Integer
            Return (Me.successCount + 1)
        End Function

        Public Function ValueType___Expr36Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr36Get
        End Function

        ''' <summary>
        ''' Id 38 reads tmpText in context 4's read-only form, the value the writable ids 25, 35 and
        ''' 41 store.
        ''' </summary>
        Friend Function __Expr38GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr38Get() As String
            Return Me.tmpText
        End Function

        Public Function ValueType___Expr38Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr38Get
        End Function

        ''' <summary>
        ''' Id 39 returns the script object itself, so callers share that instance rather than a
        ''' copy.
        ''' </summary>
        Friend Function __Expr39GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of ExecuteSqlScript)) = Function() Me.execScr
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr39Get() As ExecuteSqlScript
            Return Me.execScr
        End Function

        Public Function ValueType___Expr39Get() As ExecuteSqlScript
            Me.GetValueTypeValues
            Return Me.__Expr39Get
        End Function

    End Class
End Class
