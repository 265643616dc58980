Imports System.Activities
Imports System.Activities.XamlIntegration
Imports Entity.DBShema
Imports DBMigration.SqlScriptGenerator

Partial Public Class Workflow1
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot

    ''' <summary>
    ''' Set by the first InitializeComponent call; after that, InitializeComponent returns at once.
    ''' This lets both the constructor and EndInit call it without applying the embedded XAML to the
    ''' same instance a second time.
    ''' </summary>
    Private _contentLoaded As Boolean

    ''' <summary>
    ''' Latch for EndInit only. A repeated EndInit returns before reaching InitializeComponent,
    ''' while loading the content is guarded separately by _contentLoaded.
    ''' </summary>
    Private _isInitialized As Boolean

    ''' <summary>
    ''' The activity the compiled expressions belong to; InvokeExpression sets it on its first call.
    ''' </summary>
    Private rootActivity As System.Activities.Activity

    ''' <summary>
    ''' Typed Object, the same type as the dataContextActivities parameter that every
    ''' GetCompiledDataContextCacheHelper below passes unchanged to
    ''' CompiledDataContext.GetCompiledDataContextCache.
    ''' </summary>
    Private dataContextActivities As Object

    ''' <summary>
    ''' The initializer runs right after MyBase.New in the constructor and before
    ''' InitializeComponent, so the field is already true while the XAML body is being applied.
    ''' </summary>
    Private forImplementation As Boolean = true

    ''' <summary>
    ''' Creating the instance loads the whole activity body straight away, so a Workflow1 built in
    ''' code is complete without BeginInit or EndInit. When EndInit is called later, _contentLoaded
    ''' turns its load into a no-op.
    ''' </summary>
    Public Sub New()
        ' Field initializers such as forImplementation = true run after this base call and before
        ' InitializeComponent on the next line.
        MyBase.New
        Me.InitializeComponent
    End Sub

    ''' <summary>
    ''' Builds the workflow from Workflow1.xaml, which is embedded in the assembly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XamlBuildTask", "4.0.0.0")>  _
    Public Sub InitializeComponent()
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = true
        Using initializeXaml As System.IO.Stream = GetType(Workflow1).Assembly.GetManifestResourceStream("DBMigration.Workflow1.xaml")
            System.Activities.XamlIntegration.ActivityXamlServices.InitializeComponent(Me, initializeXaml)
        End Using
    End Sub

    ''' <summary>
    ''' Nothing needs preparing before properties are set, so this half of ISupportInitialize has no
    ''' body. All the work happens in EndInit.
    ''' </summary>
    Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    ''' <summary>
    ''' Runs its body at most once per instance because of _isInitialized. The InitializeComponent
    ''' call it makes is skipped whenever the constructor has already loaded the content, so EndInit
    ''' never loads the XAML onto an instance a second time.
    ''' </summary>
    Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        ' A second EndInit on the same instance ends here and leaves the activity as the first
        ' call left it.
        If _isInitialized Then
            Return
        End If
        ' The latch is set before loading the content, so even a failed load is not retried by a
        ' later EndInit.
        _isInitialized = true
        Me.InitializeComponent
    End Sub

    ''' <summary>
    ''' Builds the tree of an expression from the data context that holds it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function GetExpressionTreeForExpression(ByVal expressionId As Integer, ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference)) As System.Linq.Expressions.Expression Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.GetExpressionTreeForExpression
        ' Passes GetType(Workflow1), so the tree is looked up for this class. expressionId selects
        ' the expression, and locationReferences has the same shape as the lists that the Validate
        ' methods below check name by name and type by type.
        Return Utilities.GetCompiledExpressionTree(GetType(Workflow1), expressionId, locationReferences)
    End Function

    ''' <summary>
    ''' Declares no variables of its own and derives directly from CompiledDataContext, so its
    ''' Validate records an expected count of zero. The other contexts in this class add variables
    ''' at fixed slot indexes after the slots of the context they inherit from.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext0
        Inherits System.Activities.XamlIntegration.CompiledDataContext

        ''' <summary>
        ''' Distance between a variable's index in the full location list and the fixed index
        ''' written into the accessors. It is set only through SetLocationsOffset and stays 0 when
        ''' no offset is computed.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Shared by every instance of this class and written only by Validate. A constructor that
        ''' computes an offset subtracts it from the location count, so Validate has to have run
        ''' first; until then the field is 0 and the offset equals the whole count.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' With computelocationsOffset set, the offset is locations.Count minus
        ''' expectedLocationsCount. For example, with the zero that Validate records here, 5
        ''' locations give an offset of 5.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Same offset rule as the constructor above, but for a list of live Location objects
        ''' instead of references; the base constructor receives that list directly.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Only the references are passed on and no offset is computed, so locationsOffset keeps
        ''' its default of 0 and slot indexes are used as written.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Pass-through to CompiledDataContext.GetCompiledDataContextCache with every argument
        ''' unchanged. The derived contexts below repeat it under Shadows with an identical body, so
        ''' each type exposes the helper under the same name.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Overridable here, while the derived contexts declare Shadows versions that store their
        ''' own copy and then call MyBase. A call on a derived class therefore walks down through
        ''' each base's version and leaves every level with the same offset.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub

        ''' <summary>
        ''' A list's Count is never below zero, so for any non-null list the count test passes; the
        ''' method then records an expected count of 0 and returns true.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 0)) Then
                Return false
            End If
            ' Recorded before returning, so a later constructor that computes an offset subtracts
            ' 0 from the location count.
            expectedLocationsCount = 0
            Return true
        End Function
    End Class

    Partial Private Class Workflow1_TypedDataContext0_ForReadOnly

        ''' <summary>
        ''' Same rule as the writable context 0: when asked, the offset is the location count minus
        ''' expectedLocationsCount, and it is then handed to SetLocationsOffset.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form of the constructor above, with the same offset rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; no offset is computed here.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
    End Class

    Partial Private Class Workflow1_TypedDataContext5_ForReadOnly
        ''' <summary>
        ''' Each expression appears as a triple. GetTree builds a LINQ expression tree of the lambda
        ''' and hands it to the inherited RewriteExpressionTree, whose result is returned; Get
        ''' evaluates the same body directly; and the ValueType_ form refreshes cached value-type
        ''' variables first. This one yields Params.LogFilePath.
        ''' </summary>
        Friend Function __Expr50GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        ''' <summary>
        ''' Evaluates the lambda body of Expr50 directly. DebuggerHidden keeps the debugger from
        ''' stopping or stepping inside it.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr50Get() As String
            Return Me.Params.LogFilePath
        End Function

        ''' <summary>
        ''' Calls GetValueTypeValues before evaluating, so any value-type variables this context
        ''' caches in fields are reloaded from their locations and the body reads current values
        ''' rather than stale field contents.
        ''' </summary>
        Public Function ValueType___Expr50Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr50Get
        End Function

        ''' <summary>
        ''' Expects at least 15 locations. Status, tmpLog, NewTbl and OldTbl must sit at slots 11 to
        ''' 14 past the offset, and slots 0 to 10 are left to context 2's Validate, whose layout
        ''' context 6 also extends from slot 11.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' The count is tested only on the outermost call; inner calls pass
            ' validateLocationCount as False and skip it. Fewer than 15 references fail here
            ' before any index is read.
            If (validateLocationCount AndAlso (locationReferences.Count < 15)) Then
                Return false
            End If
            ' Only the outermost call derives the offset, and the inner calls keep it, so every
            ' level agrees on where slot 0 lies. For example, 17 references give an offset of 2,
            ' which puts Status at index 13 and OldTbl at index 16.
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 15)
            End If
            ' Written on every call, before the name checks run, so the shared count reflects the
            ' latest Validate of this class even when that call returns False.
            expectedLocationsCount = 15
            ' The name and the exact Type must both match. Is compares Type objects by identity,
            ' so a variable declared with any other type, even a related one, fails the check.
            If ((locationReferences((offset + 11)).Name <> "Status")  _
                        OrElse (Not (locationReferences((offset + 11)).Type Is GetType(Integer)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 12)).Name <> "tmpLog")  _
                        OrElse (Not (locationReferences((offset + 12)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            ' Because Type identity is required, a NewTbl declared with a type derived from Table
            ' would not match here.
            If ((locationReferences((offset + 13)).Name <> "NewTbl")  _
                        OrElse (Not (locationReferences((offset + 13)).Type Is GetType(Entity.DBShema.Table)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 14)).Name <> "OldTbl")  _
                        OrElse (Not (locationReferences((offset + 14)).Type Is GetType(Entity.DBShema.Table)) = true)) Then
                Return false
            End If
            ' Passes False so context 2 neither tests the count nor recomputes the offset against
            ' its own smaller layout, and it checks slots 0 to 10 at the same offset.
            Return Workflow1_TypedDataContext2_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only context of the create-script scope: scriptFile in slot 11 after the layout of context 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext6_ForReadOnly
        Inherits Workflow1_TypedDataContext2_ForReadOnly

        ''' <summary>
        ''' This class's own copy of the offset; the private field of the base is not reachable from
        ''' here, so SetLocationsOffset stores a value at each level.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 12 by this class's Validate: context 2's 11 slots plus scriptFile.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Reads slot 11 plus the offset through GetVariableValue on every access, so it always
        ''' returns the writer currently in the location. Being a reference, it needs no refresh
        ''' through GetValueTypeValues.
        ''' </summary>
        Protected ReadOnly Property scriptFile() As System.IO.StreamWriter
            Get
                Return CType(Me.GetVariableValue((11 + Me.locationsOffset)),System.IO.StreamWriter)
            End Get
        End Property

        ''' <summary>
        ''' The base is built with computelocationsOffset set to False, so context 2 does not derive
        ''' an offset from its own count. This class then uses count minus 12 and pushes the result
        ''' down; for example, 14 locations give an offset of 2 and put scriptFile at index 13.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule: only this class computes the offset, and the base
        ''' receives False.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; every level keeps an offset of 0.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same pass-through as in context 0, shadowed so that it can be called on this type.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset used by scriptFile, then forwards the same value to context 2's
        ''' SetLocationsOffset, so the inherited accessors such as Params and Dbdf resolve their
        ''' slots with the same shift.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree form of Expr55, which opens the SQL script writer.
        ''' </summary>
        Friend Function __Expr55GetTree() As System.Linq.Expressions.Expression
            ' Append is False, so an existing file at SqlScriptFilePath is truncated and written
            ' from the start. Encoding.UTF8 makes the writer emit a byte-order mark at the head of
            ' the new file.
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.StreamWriter)) = Function() New System.IO.StreamWriter(Me.Params.SqlScriptFilePath, False, System.Text.Encoding.UTF8)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr55Get() As System.IO.StreamWriter
            ' Each evaluation opens the file again and returns a new writer. StreamWriter opens it
            ' for writing while sharing it for reading only, so a second open while an earlier
            ' writer is still unclosed fails with an IOException.
            Return New System.IO.StreamWriter(Me.Params.SqlScriptFilePath, False, System.Text.Encoding.UTF8)
        End Function

        ''' <summary>
        ''' Same refresh-then-evaluate pattern as Expr50; the writer it returns belongs to whoever
        ''' receives it and stays open until that holder closes it.
        ''' </summary>
        Public Function ValueType___Expr55Get() As System.IO.StreamWriter
            Me.GetValueTypeValues
            Return Me.__Expr55Get
        End Function

        ''' <summary>
        ''' Tree form of Params.LogFilePath for this scope; its own expression id keeps it separate
        ''' from the identical text in other contexts.
        ''' </summary>
        Friend Function __Expr56GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr56Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr56Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr56Get
        End Function

        ''' <summary>
        ''' Tree of Params.NoRelations, a Boolean read as it stands.
        ''' </summary>
        Friend Function __Expr57GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.Params.NoRelations
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr57Get() As Boolean
            Return Me.Params.NoRelations
        End Function

        Public Function ValueType___Expr57Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr57Get
        End Function

        ''' <summary>
        ''' Tree of the relation-drop SQL. Unlike the create call in Expr67, which takes only
        ''' DBAppType and RelNoCheck, this passes the whole Params.DBInfo.
        ''' </summary>
        Friend Function __Expr58GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Global.DBMigration.SqlScriptGenerator.DatabaseExtensions.SqlDropRelations(Me.Dbdf.Relations, Me.Params.DBInfo)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr58Get() As String
            ' Builds the drop statements from Dbdf.Relations, the same relation set that Expr67
            ' and Expr130 pass to SqlCreateRelations.
            Return Global.DBMigration.SqlScriptGenerator.DatabaseExtensions.SqlDropRelations(Me.Dbdf.Relations, Me.Params.DBInfo)
        End Function

        Public Function ValueType___Expr58Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr58Get
        End Function

        ''' <summary>
        ''' scriptFile typed as TextWriter; Expr69 returns the same variable as StreamWriter,
        ''' because the declared result type of each expression differs.
        ''' </summary>
        Friend Function __Expr59GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.TextWriter)) = Function() Me.scriptFile
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr59Get() As System.IO.TextWriter
            Return Me.scriptFile
        End Function

        Public Function ValueType___Expr59Get() As System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr59Get
        End Function

        ''' <summary>
        ''' Tree of the table-drop SQL, built from oldVersion.Tables, while Expr62 takes the tables
        ''' to create from newVersion.
        ''' </summary>
        Friend Function __Expr60GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Global.DBMigration.SqlScriptGenerator.TableExtensions.SqlDropTables(Me.oldVersion.Tables, Me.Params.DBInfo.DBAppType)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr60Get() As String
            ' Only DBAppType is passed, not the whole DBInfo, so the statements depend on the
            ' database kind and on the old table list alone.
            Return Global.DBMigration.SqlScriptGenerator.TableExtensions.SqlDropTables(Me.oldVersion.Tables, Me.Params.DBInfo.DBAppType)
        End Function

        Public Function ValueType___Expr60Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr60Get
        End Function

        ''' <summary>
        ''' Another TextWriter view of scriptFile with its own expression id.
        ''' </summary>
        Friend Function __Expr61GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.TextWriter)) = Function() Me.scriptFile
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr61Get() As System.IO.TextWriter
            Return Me.scriptFile
        End Function

        Public Function ValueType___Expr61Get() As System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr61Get
        End Function

        ''' <summary>
        ''' Tree of newVersion.Tables, typed as IEnumerable(Of Table); context 7 holds one table of
        ''' such a sequence in its itm slot.
        ''' </summary>
        Friend Function __Expr62GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.Collections.Generic.IEnumerable(Of Entity.DBShema.Table))) = Function() Me.newVersion.Tables
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr62Get() As System.Collections.Generic.IEnumerable(Of Entity.DBShema.Table)
            ' Returns the Tables sequence itself, so changes to it are seen by whoever enumerates
            ' it later.
            Return Me.newVersion.Tables
        End Function

        Public Function ValueType___Expr62Get() As System.Collections.Generic.IEnumerable(Of Entity.DBShema.Table)
            Me.GetValueTypeValues
            Return Me.__Expr62Get
        End Function

        ''' <summary>
        ''' Second NoRelations expression under its own id; it reads the same flag as Expr57.
        ''' </summary>
        Friend Function __Expr66GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.Params.NoRelations
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr66Get() As Boolean
            Return Me.Params.NoRelations
        End Function

        Public Function ValueType___Expr66Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr66Get
        End Function

        ''' <summary>
        ''' Tree of the relation-create SQL for Dbdf.Relations, shaped by DBAppType and by the
        ''' RelNoCheck flag.
        ''' </summary>
        Friend Function __Expr67GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Global.DBMigration.SqlScriptGenerator.RelationExtensions.SqlCreateRelations(Me.Dbdf.Relations, Me.Params.DBInfo.DBAppType, Me.Params.RelNoCheck)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr67Get() As String
            Return Global.DBMigration.SqlScriptGenerator.RelationExtensions.SqlCreateRelations(Me.Dbdf.Relations, Me.Params.DBInfo.DBAppType, Me.Params.RelNoCheck)
        End Function

        Public Function ValueType___Expr67Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr67Get
        End Function

        ''' <summary>
        ''' TextWriter view of scriptFile for another step of this scope.
        ''' </summary>
        Friend Function __Expr68GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.TextWriter)) = Function() Me.scriptFile
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr68Get() As System.IO.TextWriter
            Return Me.scriptFile
        End Function

        Public Function ValueType___Expr68Get() As System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr68Get
        End Function

        ''' <summary>
        ''' scriptFile under its exact StreamWriter type, for an expression whose declared result
        ''' type is StreamWriter.
        ''' </summary>
        Friend Function __Expr69GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.StreamWriter)) = Function() Me.scriptFile
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr69Get() As System.IO.StreamWriter
            Return Me.scriptFile
        End Function

        Public Function ValueType___Expr69Get() As System.IO.StreamWriter
            Me.GetValueTypeValues
            Return Me.__Expr69Get
        End Function

        ''' <summary>
        ''' Params.LogFilePath once more, under its own id.
        ''' </summary>
        Friend Function __Expr70GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr70Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr70Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr70Get
        End Function

        ''' <summary>
        ''' Expects at least 12 locations, with scriptFile typed exactly as StreamWriter at slot 11
        ''' past the offset. For example, 12 references give an offset of 0 and 13 give an offset of
        ''' 1, putting scriptFile at index 12.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 12)) Then
                Return false
            End If
            ' The outermost call derives the offset from this class's count; the chained call
            ' below keeps it, so context 2 reads slots 0 to 10 at the same shift.
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 12)
            End If
            ' Set before the name check, so it holds 12 even when the check below returns False.
            expectedLocationsCount = 12
            ' Both the name and the exact StreamWriter type must match; a variable declared as
            ' TextWriter fails, even though several expressions here return it as one.
            If ((locationReferences((offset + 11)).Name <> "scriptFile")  _
                        OrElse (Not (locationReferences((offset + 11)).Type Is GetType(System.IO.StreamWriter)) = true)) Then
                Return false
            End If
            ' Passes False, so context 2 checks its 11 slots without a count test, at the offset
            ' fixed above.
            Return Workflow1_TypedDataContext2_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    Partial Private Class Workflow1_TypedDataContext7_ForReadOnly
        ''' <summary>
        ''' This level's copy of the offset, set through the Shadows SetLocationsOffset below; itm
        ''' uses it to find slot 12.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Reads slot 12 plus the offset fresh on every access and casts it to Table; a slot
        ''' holding another type throws an InvalidCastException.
        ''' </summary>
        Protected ReadOnly Property itm() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
        End Property

        ''' <summary>
        ''' The base receives False, and only this class computes count minus
        ''' expectedLocationsCount. The shared count comes from this class's Validate, so Validate
        ''' has to have run first.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; the offset stays 0.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset for itm, then passes it to the base so that scriptFile, Params and the
        ''' other inherited accessors shift by the same amount.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree of the CREATE TABLE SQL for the table in itm, with True as the second argument and
        ''' DBAppType as the third.
        ''' </summary>
        Friend Function __Expr63GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Global.DBMigration.SqlScriptGenerator.TableExtensions.SqlCreateTable(Me.itm, True, Me.Params.DBInfo.DBAppType)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr63Get() As String
            ' Reads itm at evaluation time, so each evaluation builds SQL for whichever table
            ' currently sits in slot 12.
            Return Global.DBMigration.SqlScriptGenerator.TableExtensions.SqlCreateTable(Me.itm, True, Me.Params.DBInfo.DBAppType)
        End Function

        Public Function ValueType___Expr63Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr63Get
        End Function

        ''' <summary>
        ''' scriptFile as TextWriter for this scope.
        ''' </summary>
        Friend Function __Expr64GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.TextWriter)) = Function() Me.scriptFile
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr64Get() As System.IO.TextWriter
            Return Me.scriptFile
        End Function

        Public Function ValueType___Expr64Get() As System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr64Get
        End Function

    End Class

    ''' <summary>
    ''' Read-only context of the log handler of the migration script run: Argument in slot 12.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext13_ForReadOnly
        Inherits Workflow1_TypedDataContext8_ForReadOnly

        ''' <summary>
        ''' This level's offset copy, used for the Argument slot and forwarded to context 8.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 13 by Validate: context 8's 12 slots plus Argument.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Reads slot 12 plus the offset as a String; a Nothing stored there comes back as Nothing.
        ''' </summary>
        Protected ReadOnly Property Argument() As String
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),String)
            End Get
        End Property

        ''' <summary>
        ''' The base gets False, and this class alone computes count minus 13. For example, 15
        ''' locations give an offset of 2, putting Argument at index 14.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; no offset.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Keeps the offset for Argument and pushes it into context 8's chain.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree of Argument, the text this scope receives in slot 12.
        ''' </summary>
        Friend Function __Expr126GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Argument
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr126Get() As String
            Return Me.Argument
        End Function

        Public Function ValueType___Expr126Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr126Get
        End Function

        ''' <summary>
        ''' Params.LogFilePath for this scope.
        ''' </summary>
        Friend Function __Expr127GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr127Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr127Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr127Get
        End Function

        ''' <summary>
        ''' Expects at least 13 locations, with Argument as a String at slot 12. Context 8's slots 0
        ''' to 11 are checked by its own Validate at the same offset.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 13)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 13)
            End If
            ' Written before the check below, so this class's shared count is 13 after any call.
            expectedLocationsCount = 13
            If ((locationReferences((offset + 12)).Name <> "Argument")  _
                        OrElse (Not (locationReferences((offset + 12)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            ' Passes False, so context 8 neither recounts nor re-derives the offset.
            Return Workflow1_TypedDataContext8_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Context of the relation data repair: createRelScrText, RepStartDate, RepEndDate, RepDuration
    ''' and RepRelDataResult in slots 12 to 16 after the layout of context 8.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext14
        Inherits Workflow1_TypedDataContext8

        ''' <summary>
        ''' This level's offset, used for slots 12 to 16 and forwarded to context 8.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 17 by Validate: context 8's 12 slots plus five variables.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Value-type variables are mirrored in fields rather than read through properties.
        ''' GetValueTypeValues loads them from slots 13 to 16 and SetValueTypeValues writes them
        ''' back, so a field that has not been reloaded can hold an old value.
        ''' </summary>
        Protected RepStartDate As Date

        Protected RepEndDate As Date

        Protected RepDuration As System.TimeSpan

        Protected RepRelDataResult As Boolean

        ''' <summary>
        ''' A String is a reference, so this property goes straight to slot 12 on every read and
        ''' write and needs none of the field mirroring used for the four value-type variables.
        ''' </summary>
        Protected Property createRelScrText() As String
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),String)
            End Get
            Set(ByVal value As String)
                ' The setter writes through to the location at once, so the assignment in
                ' __Expr131Set reaches the workflow even before SetValueTypeValues runs.
                Me.SetVariableValue((12 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' The base gets False, and this class computes count minus 17. For example, 19 locations
        ''' give an offset of 2, placing createRelScrText at index 14 and RepRelDataResult at 18.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; every level keeps an offset of 0.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset used by the slot 12 to 16 accessors and the mirror methods, then
        ''' forwards it so that context 8's own slots shift identically.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Loads slots 13 to 16 into the fields, then lets context 8 load its own value-type
        ''' fields, so one call refreshes the whole chain.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            ' A CType to Date on a slot that holds something else throws here, before any
            ' expression body runs.
            Me.RepStartDate = CType(Me.GetVariableValue((13 + Me.locationsOffset)),Date)
            Me.RepEndDate = CType(Me.GetVariableValue((14 + Me.locationsOffset)),Date)
            Me.RepDuration = CType(Me.GetVariableValue((15 + Me.locationsOffset)),System.TimeSpan)
            Me.RepRelDataResult = CType(Me.GetVariableValue((16 + Me.locationsOffset)),Boolean)
            MyBase.GetValueTypeValues
        End Sub

        ''' <summary>
        ''' Writes the four fields back to slots 13 to 16 and then lets context 8 store its own.
        ''' Without this call, the changes made by the __ExprNSet methods would stay in the fields
        ''' and never reach the workflow's variables.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue((13 + Me.locationsOffset), Me.RepStartDate)
            Me.SetVariableValue((14 + Me.locationsOffset), Me.RepEndDate)
            Me.SetVariableValue((15 + Me.locationsOffset), Me.RepDuration)
            Me.SetVariableValue((16 + Me.locationsOffset), Me.RepRelDataResult)
            MyBase.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Tree of RepStartDate; it reads the mirrored field, so it sees the slot value only after
        ''' GetValueTypeValues.
        ''' </summary>
        Friend Function __Expr137GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Date)) = Function() Me.RepStartDate
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr137Get() As Date
            Return Me.RepStartDate
        End Function

        Public Function ValueType___Expr137Get() As Date
            Me.GetValueTypeValues
            Return Me.__Expr137Get
        End Function

        ''' <summary>
        ''' Sets only the field; ValueType___Expr137Set wraps it so that the location is updated
        ''' too.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr137Set(ByVal value As Date)
            Me.RepStartDate = value
        End Sub

        ''' <summary>
        ''' The order is load, assign, store: loading first makes SetValueTypeValues write back
        ''' current values for the other three fields instead of stale ones. For example, an
        ''' unloaded RepRelDataResult of False would overwrite a True already in slot 16.
        ''' </summary>
        Public Sub ValueType___Expr137Set(ByVal value As Date)
            Me.GetValueTypeValues
            Me.__Expr137Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Tree of RepRelDataResult read from its mirrored field.
        ''' </summary>
        Friend Function __Expr139GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.RepRelDataResult
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr139Get() As Boolean
            Return Me.RepRelDataResult
        End Function

        Public Function ValueType___Expr139Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr139Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr139Set(ByVal value As Boolean)
            Me.RepRelDataResult = value
        End Sub

        ''' <summary>
        ''' Load, assign, store again, so only slot 16 changes while slots 13 to 15 are written back
        ''' with the values just loaded.
        ''' </summary>
        Public Sub ValueType___Expr139Set(ByVal value As Boolean)
            Me.GetValueTypeValues
            Me.__Expr139Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Tree of RepEndDate from its field.
        ''' </summary>
        Friend Function __Expr143GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Date)) = Function() Me.RepEndDate
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr143Get() As Date
            Return Me.RepEndDate
        End Function

        Public Function ValueType___Expr143Get() As Date
            Me.GetValueTypeValues
            Return Me.__Expr143Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr143Set(ByVal value As Date)
            Me.RepEndDate = value
        End Sub

        ''' <summary>
        ''' Same load, assign, store order for RepEndDate in slot 14.
        ''' </summary>
        Public Sub ValueType___Expr143Set(ByVal value As Date)
            Me.GetValueTypeValues
            Me.__Expr143Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Tree of RepDuration from its field.
        ''' </summary>
        Friend Function __Expr145GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.TimeSpan)) = Function() Me.RepDuration
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr145Get() As System.TimeSpan
            Return Me.RepDuration
        End Function

        Public Function ValueType___Expr145Get() As System.TimeSpan
            Me.GetValueTypeValues
            Return Me.__Expr145Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr145Set(ByVal value As System.TimeSpan)
            Me.RepDuration = value
        End Sub

        ''' <summary>
        ''' Same order for RepDuration in slot 15; it is a TimeSpan, so the field holds a copy, and
        ''' only SetValueTypeValues updates the location.
        ''' </summary>
        Public Sub ValueType___Expr145Set(ByVal value As System.TimeSpan)
            Me.GetValueTypeValues
            Me.__Expr145Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Expects at least 17 locations, with createRelScrText, RepStartDate, RepEndDate,
        ''' RepDuration and RepRelDataResult at slots 12 to 16, each checked by name and exact type.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 17)) Then
                Return false
            End If
            ' Only the outermost call derives the offset. For example, context 15 with 18
            ' references passes offset 0 down to here; recomputing it as 18 minus 17 would move
            ' every check one slot too far.
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 17)
            End If
            ' Written before the checks, so after context 15's Validate chains in here, this
            ' class's count is 17 as well.
            expectedLocationsCount = 17
            If ((locationReferences((offset + 12)).Name <> "createRelScrText")  _
                        OrElse (Not (locationReferences((offset + 12)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 13)).Name <> "RepStartDate")  _
                        OrElse (Not (locationReferences((offset + 13)).Type Is GetType(Date)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 14)).Name <> "RepEndDate")  _
                        OrElse (Not (locationReferences((offset + 14)).Type Is GetType(Date)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 15)).Name <> "RepDuration")  _
                        OrElse (Not (locationReferences((offset + 15)).Type Is GetType(System.TimeSpan)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 16)).Name <> "RepRelDataResult")  _
                        OrElse (Not (locationReferences((offset + 16)).Type Is GetType(Boolean)) = true)) Then
                Return false
            End If
            ' Passes False, so context 8 checks slots 0 to 11 at the offset fixed here.
            Return Workflow1_TypedDataContext8.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only twin of context 14 over the same five slots. The properties have no setters and
    ''' only GetValueTypeValues is overridden, so nothing in this class writes a value back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext14_ForReadOnly
        Inherits Workflow1_TypedDataContext8_ForReadOnly

        ''' <summary>
        ''' This level's offset copy, forwarded to context 8's read-only chain.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 17 by this class's Validate, separately from the writable context 14's count.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Field mirrors of slots 13 to 16, filled only by GetValueTypeValues; they are never
        ''' written back from this class.
        ''' </summary>
        Protected RepStartDate As Date

        Protected RepEndDate As Date

        Protected RepDuration As System.TimeSpan

        Protected RepRelDataResult As Boolean

        ''' <summary>
        ''' Read-only access to slot 12; each read goes to the location.
        ''' </summary>
        Protected ReadOnly Property createRelScrText() As String
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),String)
            End Get
        End Property

        ''' <summary>
        ''' The base gets False, and this class computes count minus 17 when asked.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; no offset.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset and forwards it down the read-only chain.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Loads slots 13 to 16 and then the base's fields. Expressions that use the mirrored
        ''' values, such as Expr144 and Expr146, read correctly only through their ValueType_ forms,
        ''' which call this first.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.RepStartDate = CType(Me.GetVariableValue((13 + Me.locationsOffset)),Date)
            Me.RepEndDate = CType(Me.GetVariableValue((14 + Me.locationsOffset)),Date)
            Me.RepDuration = CType(Me.GetVariableValue((15 + Me.locationsOffset)),System.TimeSpan)
            Me.RepRelDataResult = CType(Me.GetVariableValue((16 + Me.locationsOffset)),Boolean)
            MyBase.GetValueTypeValues
        End Sub

        ''' <summary>
        ''' Params.LogFilePath for the repair scope.
        ''' </summary>
        Friend Function __Expr135GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr135Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr135Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr135Get
        End Function

        ''' <summary>
        ''' Date.Now is local time; Expr136 and Expr142 each read the clock when evaluated, so their
        ''' difference also reflects any clock or daylight-saving change in between.
        ''' </summary>
        Friend Function __Expr136GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Date)) = Function() Date.Now
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr136Get() As Date
            Return Date.Now
        End Function

        Public Function ValueType___Expr136Get() As Date
            Me.GetValueTypeValues
            Return Me.__Expr136Get
        End Function

        ''' <summary>
        ''' Tree of the repair call; it passes DBInfo, SqlScrRelRepFilePath, ProviderName and the
        ''' result of GetConnectionString in that order.
        ''' </summary>
        Friend Function __Expr138GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.Dbdf.RepairRelationData(Me.Params.DBInfo, Me.Params.SqlScrRelRepFilePath, Me.Params.ProviderName, Me.Params.GetConnectionString())
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr138Get() As Boolean
            ' GetConnectionString is called on every evaluation, so each evaluation uses the
            ' connection string as Params builds it at that moment.
            Return Me.Dbdf.RepairRelationData(Me.Params.DBInfo, Me.Params.SqlScrRelRepFilePath, Me.Params.ProviderName, Me.Params.GetConnectionString())
        End Function

        Public Function ValueType___Expr138Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr138Get
        End Function

        ''' <summary>
        ''' Second Date.Now reading, under its own id.
        ''' </summary>
        Friend Function __Expr142GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Date)) = Function() Date.Now
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr142Get() As Date
            Return Date.Now
        End Function

        Public Function ValueType___Expr142Get() As Date
            Me.GetValueTypeValues
            Return Me.__Expr142Get
        End Function

        ''' <summary>
        ''' Tree of RepEndDate minus RepStartDate, computed from the mirrored fields.
        ''' </summary>
        Friend Function __Expr144GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.TimeSpan)) = Function() (Me.RepEndDate - Me.RepStartDate)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr144Get() As System.TimeSpan
            ' For example, a start of 10:00:00.000 and an end of 10:02:05.250 give 2 minutes, 5
            ' seconds and 250 ms. An end earlier than the start gives a negative TimeSpan.
            Return (Me.RepEndDate - Me.RepStartDate)
        End Function

        Public Function ValueType___Expr144Get() As System.TimeSpan
            Me.GetValueTypeValues
            Return Me.__Expr144Get
        End Function

        ''' <summary>
        ''' Tree of the duration text built from RepDuration.
        ''' </summary>
        Friend Function __Expr146GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() ((((("Dauer: " + Math.Floor(Me.RepDuration.TotalMinutes).ToString("N0")) + "min ") + Me.RepDuration.Seconds.ToString("N0")) + "s ") + Me.RepDuration.Milliseconds.ToString("N0")) + "ms"
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr146Get() As String
            ' TotalMinutes includes the hours and is floored, while Seconds and Milliseconds are
            ' the 0-59 and 0-999 parts. For example, 1 h 3 min 5.25 s gives "Dauer: 63min 5s
            ' 250ms". N0 uses the current culture, so 1234 minutes shows group separators.
            Return ((((("Dauer: " + Math.Floor(Me.RepDuration.TotalMinutes).ToString("N0")) + "min ") + Me.RepDuration.Seconds.ToString("N0")) + "s ") + Me.RepDuration.Milliseconds.ToString("N0")) + "ms"
        End Function

        ''' <summary>
        ''' The refresh matters here: without GetValueTypeValues, the RepDuration field could still
        ''' hold an old value or zero, and the text would show 0min 0s 0ms.
        ''' </summary>
        Public Function ValueType___Expr146Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr146Get
        End Function

        ''' <summary>
        ''' Params.LogFilePath, one of several separate ids for the same text in this scope.
        ''' </summary>
        Friend Function __Expr147GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr147Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr147Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr147Get
        End Function

        Friend Function __Expr148GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr148Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr148Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr148Get
        End Function

        Friend Function __Expr149GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr149Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr149Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr149Get
        End Function

        ''' <summary>
        ''' Tree of Params.CmdTimeout, an Integer passed on as it is stored.
        ''' </summary>
        Friend Function __Expr150GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.Params.CmdTimeout
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr150Get() As Integer
            Return Me.Params.CmdTimeout
        End Function

        Public Function ValueType___Expr150Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr150Get
        End Function

        ''' <summary>
        ''' Tree of Params.DBInfo returned as the object itself.
        ''' </summary>
        Friend Function __Expr151GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Ixtelix.Data.Info.DatabaseInfo)) = Function() Me.Params.DBInfo
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr151Get() As Ixtelix.Data.Info.DatabaseInfo
            Return Me.Params.DBInfo
        End Function

        Public Function ValueType___Expr151Get() As Ixtelix.Data.Info.DatabaseInfo
            Me.GetValueTypeValues
            Return Me.__Expr151Get
        End Function

        ''' <summary>
        ''' Tree of Params.IsTest, read on every evaluation.
        ''' </summary>
        Friend Function __Expr152GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.Params.IsTest
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr152Get() As Boolean
            Return Me.Params.IsTest
        End Function

        Public Function ValueType___Expr152Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr152Get
        End Function

        ''' <summary>
        ''' Tree of createRelScrText, read from slot 12.
        ''' </summary>
        Friend Function __Expr153GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.createRelScrText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr153Get() As String
            Return Me.createRelScrText
        End Function

        Public Function ValueType___Expr153Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr153Get
        End Function

        Friend Function __Expr156GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr156Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr156Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr156Get
        End Function

        ''' <summary>
        ''' Same five-slot check as the writable context 14, but it chains to the read-only context
        ''' 8, so the two hierarchies are validated independently.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 17)) Then
                Return false
            End If
            ' Only the outermost call derives the offset from this class's count of 17.
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 17)
            End If
            expectedLocationsCount = 17
            If ((locationReferences((offset + 12)).Name <> "createRelScrText")  _
                        OrElse (Not (locationReferences((offset + 12)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 13)).Name <> "RepStartDate")  _
                        OrElse (Not (locationReferences((offset + 13)).Type Is GetType(Date)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 14)).Name <> "RepEndDate")  _
                        OrElse (Not (locationReferences((offset + 14)).Type Is GetType(Date)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 15)).Name <> "RepDuration")  _
                        OrElse (Not (locationReferences((offset + 15)).Type Is GetType(System.TimeSpan)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 16)).Name <> "RepRelDataResult")  _
                        OrElse (Not (locationReferences((offset + 16)).Type Is GetType(Boolean)) = true)) Then
                Return false
            End If
            ' Passes False, so the read-only context 8 keeps the offset fixed here.
            Return Workflow1_TypedDataContext8_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Context of the relations appended to the migration script: migScriptFile in slot 17.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext15
        Inherits Workflow1_TypedDataContext14

        ''' <summary>
        ''' This level's offset, used for slot 17 and forwarded to context 14.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 18 by Validate: context 14's 17 slots plus migScriptFile.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Reads and writes slot 17 plus the offset directly. The same index holds exception in
        ''' context 16 and Argument in context 17, because each of these contexts extends context 14
        ''' by one slot; the name checks in Validate keep each context matched to its own scope.
        ''' </summary>
        Protected Property migScriptFile() As System.IO.StreamWriter
            Get
                Return CType(Me.GetVariableValue((17 + Me.locationsOffset)),System.IO.StreamWriter)
            End Get
            Set(ByVal value As System.IO.StreamWriter)
                Me.SetVariableValue((17 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' The base gets False, and this class computes count minus 18. For example, 18 locations
        ''' give an offset of 0 and 20 give an offset of 2, putting migScriptFile at index 19.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; no offset.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset for migScriptFile and passes it on, so that context 14 and then
        ''' context 8 shift their slots by the same amount.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree of createRelScrText; the property is inherited from context 14 and reads slot 12.
        ''' </summary>
        Friend Function __Expr131GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.createRelScrText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr131Get() As String
            Return Me.createRelScrText
        End Function

        Public Function ValueType___Expr131Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr131Get
        End Function

        ''' <summary>
        ''' Goes through the inherited property setter, which writes slot 12 immediately.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr131Set(ByVal value As String)
            Me.createRelScrText = value
        End Sub

        ''' <summary>
        ''' The surrounding load and store only refresh and rewrite the four value-type fields of
        ''' context 14; the string itself is already stored by the setter.
        ''' </summary>
        Public Sub ValueType___Expr131Set(ByVal value As String)
            Me.GetValueTypeValues
            Me.__Expr131Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Expects at least 18 locations, with migScriptFile as a StreamWriter at slot 17; context
        ''' 14's Validate then checks slots 12 to 16, and context 8's checks slots 0 to 11.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 18)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 18)
            End If
            ' Written before the name check, so the shared count is 18 after any call.
            expectedLocationsCount = 18
            If ((locationReferences((offset + 17)).Name <> "migScriptFile")  _
                        OrElse (Not (locationReferences((offset + 17)).Type Is GetType(System.IO.StreamWriter)) = true)) Then
                Return false
            End If
            ' Passes False, so context 14 neither recounts nor derives offset 1 from its own count
            ' of 17.
            Return Workflow1_TypedDataContext14.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only twin of context 15, chained to the read-only context 14 over the same 18-slot
    ''' layout.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext15_ForReadOnly
        Inherits Workflow1_TypedDataContext14_ForReadOnly

        ''' <summary>
        ''' This level's offset copy, forwarded to the read-only context 14.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 18 by this class's Validate.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Read-only view of slot 17; each read fetches the current writer.
        ''' </summary>
        Protected ReadOnly Property migScriptFile() As System.IO.StreamWriter
            Get
                Return CType(Me.GetVariableValue((17 + Me.locationsOffset)),System.IO.StreamWriter)
            End Get
        End Property

        ''' <summary>
        ''' The base gets False, and this class computes count minus 18 when asked.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; no offset.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset and sends it down the read-only chain.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree of the append-mode writer on SqlScriptFilePath.
        ''' </summary>
        Friend Function __Expr129GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.StreamWriter)) = Function() New System.IO.StreamWriter(Me.Params.SqlScriptFilePath, True, System.Text.Encoding.UTF8)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr129Get() As System.IO.StreamWriter
            ' Append is True, so new text goes after what is already in the file. StreamWriter
            ' writes the UTF-8 byte-order mark only when the stream starts at position 0, so a
            ' non-empty file gains no second mark.
            Return New System.IO.StreamWriter(Me.Params.SqlScriptFilePath, True, System.Text.Encoding.UTF8)
        End Function

        Public Function ValueType___Expr129Get() As System.IO.StreamWriter
            Me.GetValueTypeValues
            Return Me.__Expr129Get
        End Function

        ''' <summary>
        ''' Tree of the relation-create SQL; it is the same call as Expr67, under its own id in this
        ''' scope.
        ''' </summary>
        Friend Function __Expr130GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Global.DBMigration.SqlScriptGenerator.RelationExtensions.SqlCreateRelations(Me.Dbdf.Relations, Me.Params.DBInfo.DBAppType, Me.Params.RelNoCheck)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr130Get() As String
            Return Global.DBMigration.SqlScriptGenerator.RelationExtensions.SqlCreateRelations(Me.Dbdf.Relations, Me.Params.DBInfo.DBAppType, Me.Params.RelNoCheck)
        End Function

        Public Function ValueType___Expr130Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr130Get
        End Function

        ''' <summary>
        ''' Tree of createRelScrText read through the inherited read-only property.
        ''' </summary>
        Friend Function __Expr132GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.createRelScrText
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr132Get() As String
            Return Me.createRelScrText
        End Function

        Public Function ValueType___Expr132Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr132Get
        End Function

        ''' <summary>
        ''' migScriptFile typed as TextWriter; Expr134 returns the same slot typed as StreamWriter.
        ''' </summary>
        Friend Function __Expr133GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.TextWriter)) = Function() Me.migScriptFile
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr133Get() As System.IO.TextWriter
            Return Me.migScriptFile
        End Function

        Public Function ValueType___Expr133Get() As System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr133Get
        End Function

        ''' <summary>
        ''' migScriptFile under its exact StreamWriter type.
        ''' </summary>
        Friend Function __Expr134GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.IO.StreamWriter)) = Function() Me.migScriptFile
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr134Get() As System.IO.StreamWriter
            Return Me.migScriptFile
        End Function

        Public Function ValueType___Expr134Get() As System.IO.StreamWriter
            Me.GetValueTypeValues
            Return Me.__Expr134Get
        End Function

        ''' <summary>
        ''' Same slot 17 check as the writable context 15, chained to the read-only context 14.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 18)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 18)
            End If
            expectedLocationsCount = 18
            If ((locationReferences((offset + 17)).Name <> "migScriptFile")  _
                        OrElse (Not (locationReferences((offset + 17)).Type Is GetType(System.IO.StreamWriter)) = true)) Then
                Return false
            End If
            ' Passes False, so the read-only context 14 keeps offset and count as fixed here.
            Return Workflow1_TypedDataContext14_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only context of the failed relation data repair: exception in slot 17.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext16_ForReadOnly
        Inherits Workflow1_TypedDataContext14_ForReadOnly

        ''' <summary>
        ''' This level's offset, used for the exception slot and forwarded to context 14.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 18 by Validate: context 14's 17 slots plus exception.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Reads slot 17 plus the offset as Exception; slot 17 holds a different variable in
        ''' contexts 15 and 17.
        ''' </summary>
        Protected ReadOnly Property exception() As System.Exception
            Get
                Return CType(Me.GetVariableValue((17 + Me.locationsOffset)),System.Exception)
            End Get
        End Property

        ''' <summary>
        ''' The base gets False, and this class computes count minus 18 when asked.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; no offset.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset and forwards it down the read-only chain.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree of the failure text: a fixed line, CR LF, then the exception's Message.
        ''' </summary>
        Friend Function __Expr140GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() (("Relationen-Daten reparieren fehlgeschlagen." + vbCrLf) + Me.exception.Message)
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr140Get() As String
            ' With Nothing in the exception slot, reading Message throws a NullReferenceException
            ' instead of producing text.
            Return (("Relationen-Daten reparieren fehlgeschlagen." + vbCrLf) + Me.exception.Message)
        End Function

        Public Function ValueType___Expr140Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr140Get
        End Function

        ''' <summary>
        ''' Params.LogFilePath for the failure handler.
        ''' </summary>
        Friend Function __Expr141GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr141Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr141Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr141Get
        End Function

        ''' <summary>
        ''' Expects at least 18 locations, with exception typed exactly as Exception at slot 17; a
        ''' variable declared with a derived exception type fails the identity test.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 18)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 18)
            End If
            expectedLocationsCount = 18
            If ((locationReferences((offset + 17)).Name <> "exception")  _
                        OrElse (Not (locationReferences((offset + 17)).Type Is GetType(System.Exception)) = true)) Then
                Return false
            End If
            ' Passes False, so the read-only context 14 checks slots 12 to 16 at this offset.
            Return Workflow1_TypedDataContext14_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only context of the log handler of the relations script run: Argument in slot 17.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext17_ForReadOnly
        Inherits Workflow1_TypedDataContext14_ForReadOnly

        ''' <summary>
        ''' This level's offset for the Argument slot.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 18 by Validate.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Reads slot 17 plus the offset as String. Context 13 reads its Argument from slot 12,
        ''' because it extends context 8 instead of context 14.
        ''' </summary>
        Protected ReadOnly Property Argument() As String
            Get
                Return CType(Me.GetVariableValue((17 + Me.locationsOffset)),String)
            End Get
        End Property

        ''' <summary>
        ''' The base gets False, and this class computes count minus 18 when asked.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; no offset.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset and forwards it down the read-only chain.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree of Argument from slot 17.
        ''' </summary>
        Friend Function __Expr154GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Argument
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr154Get() As String
            Return Me.Argument
        End Function

        Public Function ValueType___Expr154Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr154Get
        End Function

        ''' <summary>
        ''' Params.LogFilePath for this handler.
        ''' </summary>
        Friend Function __Expr155GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr155Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr155Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr155Get
        End Function

        ''' <summary>
        ''' Expects at least 18 locations, with Argument as a String at slot 17; the same check at
        ''' slot 12 belongs to context 13.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 18)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 18)
            End If
            expectedLocationsCount = 18
            If ((locationReferences((offset + 17)).Name <> "Argument")  _
                        OrElse (Not (locationReferences((offset + 17)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            ' Passes False, so the read-only context 14 keeps the offset fixed here.
            Return Workflow1_TypedDataContext14_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only context of the failed script run: exception in slot 12.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext18_ForReadOnly
        Inherits Workflow1_TypedDataContext8_ForReadOnly

        ''' <summary>
        ''' This level's offset for the exception slot.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 13 by Validate: context 8's 12 slots plus exception.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Reads slot 12 plus the offset; context 16 keeps its exception at slot 17 because it
        ''' extends context 14.
        ''' </summary>
        Protected ReadOnly Property exception() As System.Exception
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),System.Exception)
            End Get
        End Property

        ''' <summary>
        ''' The base gets False, and this class computes count minus 13. For example, 13 locations
        ''' give an offset of 0 and 15 give an offset of 2, putting exception at index 14.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Location-list form with the same rule.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' References only; no offset.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Same shadowed pass-through to GetCompiledDataContextCache.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset and passes it to the read-only context 8.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Tree of Params.DBInfo for the failure handler.
        ''' </summary>
        Friend Function __Expr158GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Ixtelix.Data.Info.DatabaseInfo)) = Function() Me.Params.DBInfo
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr158Get() As Ixtelix.Data.Info.DatabaseInfo
            Return Me.Params.DBInfo
        End Function

        Public Function ValueType___Expr158Get() As Ixtelix.Data.Info.DatabaseInfo
            Me.GetValueTypeValues
            Return Me.__Expr158Get
        End Function

        ''' <summary>
        ''' Params.LogFilePath for the failure handler.
        ''' </summary>
        Friend Function __Expr159GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.Params.LogFilePath
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr159Get() As String
            Return Me.Params.LogFilePath
        End Function

        Public Function ValueType___Expr159Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr159Get
        End Function

        ''' <summary>
        ''' Tree of the Exception object itself, unlike Expr140, which uses only its Message.
        ''' </summary>
        Friend Function __Expr160GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.Exception)) = Function() Me.exception
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr160Get() As System.Exception
            ' Returns whatever slot 12 holds, including Nothing, without reading any member, so
            ' this expression cannot throw on a missing exception.
            Return Me.exception
        End Function

        Public Function ValueType___Expr160Get() As System.Exception
            Me.GetValueTypeValues
            Return Me.__Expr160Get
        End Function

        ''' <summary>
        ''' Expects at least 13 locations, with exception as an exact Exception at slot 12 past the
        ''' offset.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 13)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 13)
            End If
            ' Written before the name check, so the count is 13 even when the check returns False.
            expectedLocationsCount = 13
            If ((locationReferences((offset + 12)).Name <> "exception")  _
                        OrElse (Not (locationReferences((offset + 12)).Type Is GetType(System.Exception)) = true)) Then
                Return false
            End If
            ' Passes False, so the read-only context 8 checks slots 0 to 11 at the offset fixed
            ' here.
            Return Workflow1_TypedDataContext8_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

End Class
