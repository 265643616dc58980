Imports System.Activities
Imports System.Activities.XamlIntegration
Imports DBMigration.SqlScriptGenerator

Partial Public Class CheckDBShema
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot

    ''' <summary>
    ''' Starts as Nothing. The first call to InvokeExpression that takes a list of locations sets it
    ''' to this instance, and later calls leave it as it is.
    ''' </summary>
    Private rootActivity As System.Activities.Activity

    ''' <summary>
    ''' InitializeComponent sets this flag before it loads the XAML. Any later call then returns at
    ''' once, so the embedded content is applied to an instance at most once, even when both the
    ''' constructor and EndInit call it.
    ''' </summary>
    Private _contentLoaded As Boolean

    ''' <summary>
    ''' Used only by EndInit. It becomes True on the first EndInit, and any further EndInit calls
    ''' return without doing anything.
    ''' </summary>
    Private _isInitialized As Boolean

    ''' <summary>
    ''' A new instance loads its XAML content straight away through InitializeComponent. Because
    ''' _contentLoaded is then already True, a later EndInit from an ISupportInitialize caller does
    ''' not load it again.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.InitializeComponent
    End Sub

    ''' <summary>
    ''' Builds the activity from CheckDBShema.xaml, which is embedded in the assembly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("XamlBuildTask", "4.0.0.0")>  _
    Public Sub InitializeComponent()
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = true
        Using initializeXaml As System.IO.Stream = GetType(CheckDBShema).Assembly.GetManifestResourceStream("DBMigration.CheckDBShema.xaml")
            System.Activities.XamlIntegration.ActivityXamlServices.InitializeComponent(Me, initializeXaml)
        End Using
    End Sub

    ''' <summary>
    ''' There is nothing to prepare before initialization. Loading happens in the constructor or in
    ''' EndInit.
    ''' </summary>
    Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    ''' <summary>
    ''' Calls InitializeComponent once per instance. If the constructor has already loaded the
    ''' content, that call returns at once because _contentLoaded is set.
    ''' </summary>
    Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        If _isInitialized Then
            Return
        End If
        ' The flag is set before InitializeComponent runs. So a repeated EndInit returns early
        ' even if the first load raised an exception.
        _isInitialized = true
        Me.InitializeComponent
    End Sub

    ''' <summary>
    ''' Turns an expression text from the workflow into a numeric id, which InvokeExpression later
    ''' dispatches on. A test matches only when three things hold. The kind of use must match:
    ''' isReference is True for an assignment target and False for a value. The text must be exactly
    ''' the same. The Validate of the named data context must accept the location list. The tests
    ''' run from top to bottom, and the first one that passes sets expressionId and returns True, so
    ''' their order decides which id a text receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function CanExecuteExpression(expressionText As String, isReference As Boolean, locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByRef expressionId As Integer) As Boolean Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.CanExecuteExpression
        ' Every test calls Validate with validateLocationCount True and offset 0. Validate then
        ' works out the offset itself from the end of the list. For the 11-slot read-only context
        ' 2, a list of 13 references gives an offset of 2.
        If ((isReference = false)  _
                    AndAlso (expressionText = "NewVersion.IsView")  _
                    AndAlso CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 0
            Return true
        End If
        ' The same read-only context 2 serves NewVersion itself. Only the text differs from the
        ' test above, so the text comparison alone tells ids 0 and 1 apart.
        If ((isReference = false)  _
                    AndAlso (expressionText = "NewVersion")  _
                    AndAlso CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 1
            Return true
        End If
        ' A reference use means the workflow writes to newVer, so the writable context 2 is
        ' validated instead of the read-only one. For these ids InvokeExpression returns a
        ' Location and not a value.
        If ((isReference = true)  _
                    AndAlso (expressionText = "newVer")  _
                    AndAlso CheckDBShema_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 2
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "NewVersion.View")  _
                    AndAlso CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 3
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "newVer")  _
                    AndAlso CheckDBShema_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 4
            Return true
        End If
        ' Id 5 yields the Boolean test of OldVersion against Nothing. The read for id 9
        ' (OldVersion.View) goes through OldVersion without such a check and throws when it is
        ' Nothing.
        If ((isReference = false)  _
                    AndAlso (expressionText = "OldVersion IsNot Nothing")  _
                    AndAlso CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 5
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "OldVersion.IsView")  _
                    AndAlso CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 6
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "OldVersion")  _
                    AndAlso CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 7
            Return true
        End If
        ' The writable oldVer slot is checked by the writable context 2. Its Validate must accept
        ' the same 11-slot layout as the read-only one, with oldVer at index 10 after the offset.
        If ((isReference = true)  _
                    AndAlso (expressionText = "oldVer")  _
                    AndAlso CheckDBShema_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 8
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "OldVersion.View")  _
                    AndAlso CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 9
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "oldVer")  _
                    AndAlso CheckDBShema_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 10
            Return true
        End If
        ' Id 11 gives the workflow the table sequence of newVer. The tests from here on need at
        ' least 12 slots, because newTbl sits at index 11 of the layout.
        If ((isReference = false)  _
                    AndAlso (expressionText = "newVer.Tables")  _
                    AndAlso CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 11
            Return true
        End If
        ' The expression reads oldVer (slot 10) and newTbl (slot 11), but it is validated against
        ' the full 15-slot layout of context 4. A list that stops at newTbl therefore does not
        ' match. The text must match character for character, spaces and the If( form included.
        If ((isReference = false)  _
                    AndAlso (expressionText = "If(oldVer Is Nothing, Nothing, oldVer.Tables.ItemByName(newTbl.Name))")  _
                    AndAlso CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 12
            Return true
        End If
        ' An assignment to oldTbl goes through the writable context 4, so the value lands in slot
        ' 12 after the offset.
        If ((isReference = true)  _
                    AndAlso (expressionText = "oldTbl")  _
                    AndAlso CheckDBShema_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 13
            Return true
        End If
        ' This yields True when no old table was found. It runs in the same 15-slot scope as the
        ' lookup in id 12.
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldTbl Is Nothing")  _
                    AndAlso CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 14
            Return true
        End If
        ' Context 5 needs 16 slots with a String named tmpLog at slot 15 after the offset. A
        ' 15-location list fails the count check here before any indexing.
        If ((isReference = false)  _
                    AndAlso (expressionText = "CountMissing + 1")  _
                    AndAlso CheckDBShema_TypedDataContext5_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 15
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "CountMissing")  _
                    AndAlso CheckDBShema_TypedDataContext5.Validate(locations, true, 0)) Then
            expressionId = 16
            Return true
        End If
        ' The doubled quotes are the VB way to write a quote inside a string literal. The text
        ' compared is Utilities.ToLen(newTbl.Name, 40) & " fehlt" as the workflow holds it.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Utilities.ToLen(newTbl.Name, 40) & "" fehlt""")  _
                    AndAlso CheckDBShema_TypedDataContext5_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 17
            Return true
        End If
        ' A writable tmpLog needs the writable context 5. Its Validate checks slot 15 and then
        ' passes the same offset down the chain of context 4.
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpLog")  _
                    AndAlso CheckDBShema_TypedDataContext5.Validate(locations, true, 0)) Then
            expressionId = 18
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpLog")  _
                    AndAlso CheckDBShema_TypedDataContext5_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 19
            Return true
        End If
        ' Ids 20 and 22 share the text newTbl, and the 16-slot check comes first. A list of 15
        ' locations fails here because 15 is less than 16. It then reaches the context 4 test at
        ' id 22.
        If ((isReference = false)  _
                    AndAlso (expressionText = "newTbl")  _
                    AndAlso CheckDBShema_TypedDataContext5_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 20
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldTbl")  _
                    AndAlso CheckDBShema_TypedDataContext5_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 21
            Return true
        End If
        ' This test is reached for a newTbl read when the 16-slot check above rejects the list. An
        ' example is a list of exactly 15 locations: the offset is 0 and newTbl is read from index
        ' 11.
        If ((isReference = false)  _
                    AndAlso (expressionText = "newTbl")  _
                    AndAlso CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 22
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldTbl")  _
                    AndAlso CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 23
            Return true
        End If
        ' Params is reached through the context chain. The full 15-slot layout of context 4 must
        ' still validate before id 24 is given.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.DBInfo")  _
                    AndAlso CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 24
            Return true
        End If
        ' diffList is assigned through the writable context 4, and the Location returned later
        ' writes slot 13 after the offset.
        If ((isReference = true)  _
                    AndAlso (expressionText = "diffList")  _
                    AndAlso CheckDBShema_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 25
            Return true
        End If
        ' isChanged is a Boolean. Context 4 keeps it in a field copied from slot 14, and the
        ' setter behind this id writes the field back to that slot.
        If ((isReference = true)  _
                    AndAlso (expressionText = "isChanged")  _
                    AndAlso CheckDBShema_TypedDataContext4.Validate(locations, true, 0)) Then
            expressionId = 26
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "isChanged")  _
                    AndAlso CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 27
            Return true
        End If
        ' Context 6 checks the same slot count and the same tmpLog position as context 5. The
        ' tests for context 6 are therefore told apart from those for context 5 only by their
        ' text.
        If ((isReference = false)  _
                    AndAlso (expressionText = "CountChanges + 1")  _
                    AndAlso CheckDBShema_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 28
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "CountChanges")  _
                    AndAlso CheckDBShema_TypedDataContext6.Validate(locations, true, 0)) Then
            expressionId = 29
            Return true
        End If
        ' This reads a member of diffList, so diffList must already be set in slot 13 when id 30
        ' is evaluated.
        If ((isReference = false)  _
                    AndAlso (expressionText = "diffList.TableStructureChanged")  _
                    AndAlso CheckDBShema_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 30
            Return true
        End If
        ' The writes to TableStructureChanged, PrimaryKeyStatus and UniqueKeyStatus go through the
        ' writable context 6. Its Validate inspects only slot 15 itself and then the base chain.
        If ((isReference = true)  _
                    AndAlso (expressionText = "TableStructureChanged")  _
                    AndAlso CheckDBShema_TypedDataContext6.Validate(locations, true, 0)) Then
            expressionId = 31
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "diffList.PrimaryKeyStatus")  _
                    AndAlso CheckDBShema_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 32
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "PrimaryKeyStatus")  _
                    AndAlso CheckDBShema_TypedDataContext6.Validate(locations, true, 0)) Then
            expressionId = 33
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "diffList.UniqueKeyStatus")  _
                    AndAlso CheckDBShema_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 34
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "UniqueKeyStatus")  _
                    AndAlso CheckDBShema_TypedDataContext6.Validate(locations, true, 0)) Then
            expressionId = 35
            Return true
        End If
        ' " geändert" is appended after the padded name. The workflow text must contain the umlaut
        ' exactly as written here.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Utilities.ToLen(newTbl.Name, 40) & "" geändert""")  _
                    AndAlso CheckDBShema_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 36
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpLog")  _
                    AndAlso CheckDBShema_TypedDataContext6.Validate(locations, true, 0)) Then
            expressionId = 37
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpLog")  _
                    AndAlso CheckDBShema_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 38
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "newTbl")  _
                    AndAlso CheckDBShema_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 39
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldTbl")  _
                    AndAlso CheckDBShema_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 40
            Return true
        End If
        ' Context 7 checks the same 16-slot layout with tmpLog at slot 15 as contexts 5 and 6. The
        ' text "CountNoChanges + 1" is what selects this test.
        If ((isReference = false)  _
                    AndAlso (expressionText = "CountNoChanges + 1")  _
                    AndAlso CheckDBShema_TypedDataContext7_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 47
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "CountNoChanges")  _
                    AndAlso CheckDBShema_TypedDataContext7.Validate(locations, true, 0)) Then
            expressionId = 48
            Return true
        End If
        ' The suffix " keine Änderung" must match the workflow text exactly, umlaut and spacing
        ' included.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Utilities.ToLen(newTbl.Name, 40) & "" keine Änderung""")  _
                    AndAlso CheckDBShema_TypedDataContext7_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 49
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpLog")  _
                    AndAlso CheckDBShema_TypedDataContext7.Validate(locations, true, 0)) Then
            expressionId = 50
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "newTbl")  _
                    AndAlso CheckDBShema_TypedDataContext7_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 51
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpLog")  _
                    AndAlso CheckDBShema_TypedDataContext7_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 52
            Return true
        End If
        ' This is the last test. Any text, use or layout not matched by now falls through to the
        ' failure result below.
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldTbl")  _
                    AndAlso CheckDBShema_TypedDataContext7_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 53
            Return true
        End If
        ' A text that no test matches gets the id -1 and the result False. InvokeExpression has no
        ' branch for -1 and would return Nothing for it.
        expressionId = -1
        Return false
    End Function

    ''' <summary>
    ''' Evaluates an id that CanExecuteExpression returned. Each branch builds a new context of the
    ''' class that was validated for that id and passes True, so the constructor computes the offset
    ''' as the list count minus the count that class's Validate recorded. Value ids return the
    ''' result of a ValueType___ getter. Reference ids return a Location built by GetLocation from a
    ''' getter and a setter of the same context.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function InvokeExpression(ByVal expressionId As Integer, ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location)) As Object Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        ' The root is set lazily here and kept on later calls.
        If (Me.rootActivity Is Nothing) Then
            Me.rootActivity = Me
        End If
        If (expressionId = 0) Then
            ' For a list of 13 locations, the offset becomes 13 - 11 = 2, so the context reads
            ' newVer at index 11 and oldVer at index 12.
            Dim context As CheckDBShema_TypedDataContext2_ForReadOnly = New CheckDBShema_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr0Get
        ElseIf (expressionId = 1) Then
            Dim context As CheckDBShema_TypedDataContext2_ForReadOnly = New CheckDBShema_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr1Get
        ElseIf (expressionId = 2) Then
            Dim context As CheckDBShema_TypedDataContext2 = New CheckDBShema_TypedDataContext2(locations, true)
            ' GetLocation(Of DBVersion) wraps this context's getter and setter into a Location. A
            ' later assignment by the workflow then runs ValueType___Expr2Set on this same context
            ' object, which the delegates keep alive.
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr2Get, AddressOf context.ValueType___Expr2Set)
        ElseIf (expressionId = 3) Then
            Dim context As CheckDBShema_TypedDataContext2_ForReadOnly = New CheckDBShema_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr3Get
        ElseIf (expressionId = 4) Then
            Dim context As CheckDBShema_TypedDataContext2 = New CheckDBShema_TypedDataContext2(locations, true)
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr4Get, AddressOf context.ValueType___Expr4Set)
        ElseIf (expressionId = 5) Then
            Dim context As CheckDBShema_TypedDataContext2_ForReadOnly = New CheckDBShema_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr5Get
        ElseIf (expressionId = 6) Then
            Dim context As CheckDBShema_TypedDataContext2_ForReadOnly = New CheckDBShema_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr6Get
        ElseIf (expressionId = 7) Then
            Dim context As CheckDBShema_TypedDataContext2_ForReadOnly = New CheckDBShema_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr7Get
        ElseIf (expressionId = 8) Then
            Dim context As CheckDBShema_TypedDataContext2 = New CheckDBShema_TypedDataContext2(locations, true)
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr8Get, AddressOf context.ValueType___Expr8Set)
        ElseIf (expressionId = 9) Then
            Dim context As CheckDBShema_TypedDataContext2_ForReadOnly = New CheckDBShema_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr9Get
        ElseIf (expressionId = 10) Then
            Dim context As CheckDBShema_TypedDataContext2 = New CheckDBShema_TypedDataContext2(locations, true)
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr10Get, AddressOf context.ValueType___Expr10Set)
        ElseIf (expressionId = 11) Then
            Dim context As CheckDBShema_TypedDataContext2_ForReadOnly = New CheckDBShema_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr11Get
        ElseIf (expressionId = 12) Then
            ' Id 12 moves to the read-only context 4. Its constructor passes False down the chain
            ' and sets the offset once, from the count of 15.
            Dim context As CheckDBShema_TypedDataContext4_ForReadOnly = New CheckDBShema_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr12Get
        ElseIf (expressionId = 13) Then
            Dim context As CheckDBShema_TypedDataContext4 = New CheckDBShema_TypedDataContext4(locations, true)
            Return context.GetLocation(Of Entity.DBShema.Table)(AddressOf context.ValueType___Expr13Get, AddressOf context.ValueType___Expr13Set)
        ElseIf (expressionId = 14) Then
            Dim context As CheckDBShema_TypedDataContext4_ForReadOnly = New CheckDBShema_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr14Get
        ElseIf (expressionId = 15) Then
            Dim context As CheckDBShema_TypedDataContext5_ForReadOnly = New CheckDBShema_TypedDataContext5_ForReadOnly(locations, true)
            Return context.ValueType___Expr15Get
        ElseIf (expressionId = 16) Then
            Dim context As CheckDBShema_TypedDataContext5 = New CheckDBShema_TypedDataContext5(locations, true)
            ' CountMissing is handed out as an Integer Location. A write goes through
            ' ValueType___Expr16Set, which reloads and then stores the cached value-type fields
            ' around the assignment.
            Return context.GetLocation(Of Integer)(AddressOf context.ValueType___Expr16Get, AddressOf context.ValueType___Expr16Set)
        ElseIf (expressionId = 17) Then
            Dim context As CheckDBShema_TypedDataContext5_ForReadOnly = New CheckDBShema_TypedDataContext5_ForReadOnly(locations, true)
            Return context.ValueType___Expr17Get
        ElseIf (expressionId = 18) Then
            Dim context As CheckDBShema_TypedDataContext5 = New CheckDBShema_TypedDataContext5(locations, true)
            Return context.GetLocation(Of String)(AddressOf context.ValueType___Expr18Get, AddressOf context.ValueType___Expr18Set)
        ElseIf (expressionId = 19) Then
            Dim context As CheckDBShema_TypedDataContext5_ForReadOnly = New CheckDBShema_TypedDataContext5_ForReadOnly(locations, true)
            Return context.ValueType___Expr19Get
        ElseIf (expressionId = 20) Then
            Dim context As CheckDBShema_TypedDataContext5_ForReadOnly = New CheckDBShema_TypedDataContext5_ForReadOnly(locations, true)
            Return context.ValueType___Expr20Get
        ElseIf (expressionId = 21) Then
            Dim context As CheckDBShema_TypedDataContext5_ForReadOnly = New CheckDBShema_TypedDataContext5_ForReadOnly(locations, true)
            Return context.ValueType___Expr21Get
        ElseIf (expressionId = 22) Then
            Dim context As CheckDBShema_TypedDataContext4_ForReadOnly = New CheckDBShema_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr22Get
        ElseIf (expressionId = 23) Then
            Dim context As CheckDBShema_TypedDataContext4_ForReadOnly = New CheckDBShema_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr23Get
        ElseIf (expressionId = 24) Then
            Dim context As CheckDBShema_TypedDataContext4_ForReadOnly = New CheckDBShema_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr24Get
        ElseIf (expressionId = 25) Then
            Dim context As CheckDBShema_TypedDataContext4 = New CheckDBShema_TypedDataContext4(locations, true)
            Return context.GetLocation(Of DBMigration.SqlScriptGenerator.ShemaDiffList)(AddressOf context.ValueType___Expr25Get, AddressOf context.ValueType___Expr25Set)
        ElseIf (expressionId = 26) Then
            Dim context As CheckDBShema_TypedDataContext4 = New CheckDBShema_TypedDataContext4(locations, true)
            ' The Boolean Location for isChanged writes through ValueType___Expr26Set. That method
            ' is what copies the new field value into slot 14.
            Return context.GetLocation(Of Boolean)(AddressOf context.ValueType___Expr26Get, AddressOf context.ValueType___Expr26Set)
        ElseIf (expressionId = 27) Then
            Dim context As CheckDBShema_TypedDataContext4_ForReadOnly = New CheckDBShema_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr27Get
        ElseIf (expressionId = 28) Then
            Dim context As CheckDBShema_TypedDataContext6_ForReadOnly = New CheckDBShema_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr28Get
        ElseIf (expressionId = 29) Then
            Dim context As CheckDBShema_TypedDataContext6 = New CheckDBShema_TypedDataContext6(locations, true)
            Return context.GetLocation(Of Integer)(AddressOf context.ValueType___Expr29Get, AddressOf context.ValueType___Expr29Set)
        ElseIf (expressionId = 30) Then
            Dim context As CheckDBShema_TypedDataContext6_ForReadOnly = New CheckDBShema_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr30Get
        ElseIf (expressionId = 31) Then
            Dim context As CheckDBShema_TypedDataContext6 = New CheckDBShema_TypedDataContext6(locations, true)
            ' The setter behind this Location assigns TableStructureChanged inside the load and
            ' store steps of context 6.
            Return context.GetLocation(Of Boolean)(AddressOf context.ValueType___Expr31Get, AddressOf context.ValueType___Expr31Set)
        ElseIf (expressionId = 32) Then
            Dim context As CheckDBShema_TypedDataContext6_ForReadOnly = New CheckDBShema_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr32Get
        ElseIf (expressionId = 33) Then
            Dim context As CheckDBShema_TypedDataContext6 = New CheckDBShema_TypedDataContext6(locations, true)
            Return context.GetLocation(Of DBMigration.SqlScriptGenerator.DiffInfo)(AddressOf context.ValueType___Expr33Get, AddressOf context.ValueType___Expr33Set)
        ElseIf (expressionId = 34) Then
            Dim context As CheckDBShema_TypedDataContext6_ForReadOnly = New CheckDBShema_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr34Get
        ElseIf (expressionId = 35) Then
            Dim context As CheckDBShema_TypedDataContext6 = New CheckDBShema_TypedDataContext6(locations, true)
            Return context.GetLocation(Of DBMigration.SqlScriptGenerator.DiffInfo)(AddressOf context.ValueType___Expr35Get, AddressOf context.ValueType___Expr35Set)
        ElseIf (expressionId = 36) Then
            Dim context As CheckDBShema_TypedDataContext6_ForReadOnly = New CheckDBShema_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr36Get
        ElseIf (expressionId = 37) Then
            Dim context As CheckDBShema_TypedDataContext6 = New CheckDBShema_TypedDataContext6(locations, true)
            Return context.GetLocation(Of String)(AddressOf context.ValueType___Expr37Get, AddressOf context.ValueType___Expr37Set)
        ElseIf (expressionId = 38) Then
            Dim context As CheckDBShema_TypedDataContext6_ForReadOnly = New CheckDBShema_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr38Get
        ElseIf (expressionId = 39) Then
            Dim context As CheckDBShema_TypedDataContext6_ForReadOnly = New CheckDBShema_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr39Get
        ElseIf (expressionId = 40) Then
            Dim context As CheckDBShema_TypedDataContext6_ForReadOnly = New CheckDBShema_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr40Get
        ElseIf (expressionId = 47) Then
            ' The read-only context 7 takes its offset from the 16-slot count. With 18 locations,
            ' tmpLog is read from index 17.
            Dim context As CheckDBShema_TypedDataContext7_ForReadOnly = New CheckDBShema_TypedDataContext7_ForReadOnly(locations, true)
            Return context.ValueType___Expr47Get
        ElseIf (expressionId = 48) Then
            Dim context As CheckDBShema_TypedDataContext7 = New CheckDBShema_TypedDataContext7(locations, true)
            ' The writable context 7 returns CountNoChanges as an Integer Location, so the
            ' workflow can store the incremented count.
            Return context.GetLocation(Of Integer)(AddressOf context.ValueType___Expr48Get, AddressOf context.ValueType___Expr48Set)
        ElseIf (expressionId = 49) Then
            Dim context As CheckDBShema_TypedDataContext7_ForReadOnly = New CheckDBShema_TypedDataContext7_ForReadOnly(locations, true)
            Return context.ValueType___Expr49Get
        ElseIf (expressionId = 50) Then
            Dim context As CheckDBShema_TypedDataContext7 = New CheckDBShema_TypedDataContext7(locations, true)
            Return context.GetLocation(Of String)(AddressOf context.ValueType___Expr50Get, AddressOf context.ValueType___Expr50Set)
        ElseIf (expressionId = 51) Then
            Dim context As CheckDBShema_TypedDataContext7_ForReadOnly = New CheckDBShema_TypedDataContext7_ForReadOnly(locations, true)
            Return context.ValueType___Expr51Get
        ElseIf (expressionId = 52) Then
            Dim context As CheckDBShema_TypedDataContext7_ForReadOnly = New CheckDBShema_TypedDataContext7_ForReadOnly(locations, true)
            Return context.ValueType___Expr52Get
        ElseIf (expressionId = 53) Then
            Dim context As CheckDBShema_TypedDataContext7_ForReadOnly = New CheckDBShema_TypedDataContext7_ForReadOnly(locations, true)
            ' This is the last branch. Each branch returns, so at most one context is built per
            ' call.
            Return context.ValueType___Expr53Get
        End If
        ' An unknown id returns Nothing and throws no exception.
        Return Nothing
    End Function

    ''' <summary>
    ''' Resolves the references through the activity context and evaluates with the locations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function InvokeExpression(ByVal expressionId As Integer, ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext) As Object Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        ' Each reference is resolved to its Location in activityContext, and the results are put
        ' into a List. The index-based overload above therefore sees the locations in the same
        ' order as the references.
        Return Me.InvokeExpression(expressionId, locations.Select(Function(reference) reference.GetLocation(activityContext)).ToList())
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function GetExpressionTreeForExpression(ByVal expressionId As Integer, ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference)) As System.Linq.Expressions.Expression Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.GetExpressionTreeForExpression
        ' The activity's own type, the id and the references are passed on. The __ExprNGetTree
        ' methods in the contexts build trees for the same expressions that their __ExprNGet
        ' methods evaluate.
        Return Utilities.GetCompiledExpressionTree(GetType(CheckDBShema), expressionId, locationReferences)
    End Function

    Partial Private Class CheckDBShema_TypedDataContext0

        ''' <summary>
        ''' Here the base constructor takes no offset flag. The offset is set at this level only
        ''' when this class is the one being built with True, because the derived contexts shown
        ''' always pass False to their base.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            If computelocationsOffset Then
                ' The offset counts the extra locations at the start of the list. With 14
                ' locations and an expected count of 11, the offset is 3, so the context's first
                ' expected slot is at index 3.
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Same rule as above for a list of Location objects: the offset is the count minus the
        ''' expected count.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Only the reference list is passed on. No offset is set here, so locationsOffset keeps
        ''' its default of 0.
        ''' </summary>
        Public Sub New(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
    End Class

    Partial Private Class CheckDBShema_TypedDataContext2_ForReadOnly
        ''' <summary>
        ''' Returns OldVersion unchanged. DebuggerHidden keeps the debugger from stopping inside
        ''' this method.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr7Get() As Entity.DBShema.DBVersion
            Return Me.OldVersion
        End Function

        ''' <summary>
        ''' GetValueTypeValues runs first, so any value-type fields that a derived context caches,
        ''' such as isChanged, hold the current slot values before the expression is evaluated.
        ''' </summary>
        Public Function ValueType___Expr7Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr7Get
        End Function

        ''' <summary>
        ''' The tree must describe the same expression as __Expr9Get. It goes through
        ''' RewriteExpressionTree before it is returned.
        ''' </summary>
        Friend Function __Expr9GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.DBVersion)) = Function() Me.OldVersion.View
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr9Get() As Entity.DBShema.DBVersion
            ' OldVersion must be set here, because a Nothing value makes the member access throw.
            Return Me.OldVersion.View
        End Function

        Public Function ValueType___Expr9Get() As Entity.DBShema.DBVersion
            Me.GetValueTypeValues
            Return Me.__Expr9Get
        End Function

        Friend Function __Expr11GetTree() As System.Linq.Expressions.Expression
            ' The lambda is typed as a sequence of Table, and it must return the same members as
            ' __Expr11Get.
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of System.Collections.Generic.IEnumerable(Of Entity.DBShema.Table))) = Function() Me.newVer.Tables
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr11Get() As System.Collections.Generic.IEnumerable(Of Entity.DBShema.Table)
            Return Me.newVer.Tables
        End Function

        Public Function ValueType___Expr11Get() As System.Collections.Generic.IEnumerable(Of Entity.DBShema.Table)
            Me.GetValueTypeValues
            Return Me.__Expr11Get
        End Function

        ''' <summary>
        ''' Checks the 11-slot layout. Example: with 13 references the offset is 2, newVer must be
        ''' at index 11 and oldVer at index 12, and Context1_ForReadOnly then checks its own slots
        ''' with offset 2.
        ''' </summary>
        Public Shared Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 11)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 11)
            End If
            expectedLocationsCount = 11
            ' The Is test compares Type objects, so the variable must be declared exactly as
            ' DBVersion. A derived or differently named variable fails.
            If ((locationReferences((offset + 9)).Name <> "newVer")  _
                        OrElse (Not (locationReferences((offset + 9)).Type Is GetType(Entity.DBShema.DBVersion)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 10)).Name <> "oldVer")  _
                        OrElse (Not (locationReferences((offset + 10)).Type Is GetType(Entity.DBShema.DBVersion)) = true)) Then
                Return false
            End If
            ' validateLocationCount is False, so the base uses this offset and does not recompute
            ' it from its own smaller count.
            Return CheckDBShema_TypedDataContext1_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Context of the loop over the tables of the new version: newTbl in slot 11.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext3
        Inherits CheckDBShema_TypedDataContext2

        ''' <summary>
        ''' Each class in the chain keeps its own private copy of the offset. SetLocationsOffset
        ''' forwards the value, so every level holds the same number.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Shared by all instances of this class. Only Validate sets it (to 12), and the
        ''' constructors read it, so an offset computed before this class's Validate has run would
        ''' use 0.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' newTbl lives in slot 11 after the offset. The setter writes through SetVariableValue to
        ''' the location, so the workflow sees the new table.
        ''' </summary>
        Protected Property newTbl() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((11 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
            Set(ByVal value As Entity.DBShema.Table)
                Me.SetVariableValue((11 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' False keeps the base from computing an offset from its own 11-slot count. The offset is
        ''' computed once, below, from 12.
        ''' </summary>
        Public Sub New(ByVal locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal activityContext As System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                ' Example: with 14 locations the offset is 2, so newTbl is at index 13, newVer at
                ' index 11 and oldVer at index 12.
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
        ''' Every context class forwards to CompiledDataContext.GetCompiledDataContextCache in the
        ''' same way. Shadows hides the base's Shared member of the same name, so a call through
        ''' this class name reaches this copy.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the value and then calls the base version, so one call from the most-derived
        ''' constructor sets the field at every level. The method is Shadows and not Overrides, so a
        ''' call made through a base-typed reference reaches the base version instead.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Checks only slot 11 itself. The count of 12 is the number of slots up to and including
        ''' newTbl.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 12)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 12)
            End If
            expectedLocationsCount = 12
            ' newTbl must be a Table at index 11 after the offset. The same index is used by both
            ' newTbl properties.
            If ((locationReferences((offset + 11)).Name <> "newTbl")  _
                        OrElse (Not (locationReferences((offset + 11)).Type Is GetType(Entity.DBShema.Table)) = true)) Then
                Return false
            End If
            ' This chains to the writable context 2 with the same offset, so newVer and oldVer are
            ' checked as well.
            Return CheckDBShema_TypedDataContext2.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only mirror of context 3. Its Validate chains to the read-only context 2, and its
    ''' newTbl property has no setter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext3_ForReadOnly
        Inherits CheckDBShema_TypedDataContext2_ForReadOnly

        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Reads slot 11 after the offset, the slot that the writable context 3 writes.
        ''' </summary>
        Protected ReadOnly Property newTbl() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((11 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
        End Property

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

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' The slot rules are the same as in the writable context 3, so changes to the newTbl slot
        ''' must be made in both.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 12)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 12)
            End If
            expectedLocationsCount = 12
            If ((locationReferences((offset + 11)).Name <> "newTbl")  _
                        OrElse (Not (locationReferences((offset + 11)).Type Is GetType(Entity.DBShema.Table)) = true)) Then
                Return false
            End If
            Return CheckDBShema_TypedDataContext2_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Context of one table: oldTbl, diffList and isChanged in slots 12 to 14.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext4
        Inherits CheckDBShema_TypedDataContext3

        ''' <summary>
        ''' This offset is kept equal to the offsets of the lower levels by SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 15 by Validate and read by the constructors when they compute the offset.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' A cached copy of slot 14. It is valid only after GetValueTypeValues has run, and it
        ''' reaches the slot again only through SetValueTypeValues.
        ''' </summary>
        Protected isChanged As Boolean

        ''' <summary>
        ''' oldTbl is slot 12 after the offset, the same index that Validate checks.
        ''' </summary>
        Protected Property oldTbl() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
            Set(ByVal value As Entity.DBShema.Table)
                Me.SetVariableValue((12 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' diffList is slot 13 after the offset. The cast expects a ShemaDiffList.
        ''' </summary>
        Protected Property diffList() As DBMigration.SqlScriptGenerator.ShemaDiffList
            Get
                Return CType(Me.GetVariableValue((13 + Me.locationsOffset)),DBMigration.SqlScriptGenerator.ShemaDiffList)
            End Get
            Set(ByVal value As DBMigration.SqlScriptGenerator.ShemaDiffList)
                Me.SetVariableValue((13 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Example: with 17 locations the offset is 2, so oldTbl is at index 14, diffList at 15 and
        ''' isChanged at 16.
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

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Copies slot 14 into the field and then lets the base refresh its own fields. If the slot
        ''' holds Nothing, CType gives False.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.isChanged = CType(Me.GetVariableValue((14 + Me.locationsOffset)),Boolean)
            MyBase.GetValueTypeValues
        End Sub

        ''' <summary>
        ''' Writes the field back to slot 14 and then lets the base store its fields. This is the
        ''' only path by which an assignment to isChanged reaches the workflow.
        ''' </summary>
        Protected Overrides Sub SetValueTypeValues()
            Me.SetVariableValue((14 + Me.locationsOffset), Me.isChanged)
            MyBase.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree reads oldTbl through the property and must stay in step with __Expr13Get.
        ''' </summary>
        Friend Function __Expr13GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.Table)) = Function() Me.oldTbl
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr13Get() As Entity.DBShema.Table
            Return Me.oldTbl
        End Function

        Public Function ValueType___Expr13Get() As Entity.DBShema.Table
            Me.GetValueTypeValues
            Return Me.__Expr13Get
        End Function

        ''' <summary>
        ''' oldTbl is a reference type, so this assignment writes slot 12 directly through the
        ''' property setter.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr13Set(ByVal value As Entity.DBShema.Table)
            Me.oldTbl = value
        End Sub

        ''' <summary>
        ''' Load, assign, store. oldTbl itself does not need the last step, but that step also
        ''' writes isChanged back, and it writes the value that the first step just loaded.
        ''' </summary>
        Public Sub ValueType___Expr13Set(ByVal value As Entity.DBShema.Table)
            Me.GetValueTypeValues
            Me.__Expr13Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree returns diffList as it is. It matches __Expr25Get.
        ''' </summary>
        Friend Function __Expr25GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of DBMigration.SqlScriptGenerator.ShemaDiffList)) = Function() Me.diffList
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr25Get() As DBMigration.SqlScriptGenerator.ShemaDiffList
            Return Me.diffList
        End Function

        Public Function ValueType___Expr25Get() As DBMigration.SqlScriptGenerator.ShemaDiffList
            Me.GetValueTypeValues
            Return Me.__Expr25Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr25Set(ByVal value As DBMigration.SqlScriptGenerator.ShemaDiffList)
            Me.diffList = value
        End Sub

        ''' <summary>
        ''' The same load, assign and store sequence as for oldTbl. diffList is written directly to
        ''' slot 13 by its setter.
        ''' </summary>
        Public Sub ValueType___Expr25Set(ByVal value As DBMigration.SqlScriptGenerator.ShemaDiffList)
            Me.GetValueTypeValues
            Me.__Expr25Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree reads the cached field and not the slot, so it is only correct after
        ''' GetValueTypeValues.
        ''' </summary>
        Friend Function __Expr26GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.isChanged
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr26Get() As Boolean
            Return Me.isChanged
        End Function

        ''' <summary>
        ''' Without the reload, the method would return the field as the constructor left it, which
        ''' is False.
        ''' </summary>
        Public Function ValueType___Expr26Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr26Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr26Set(ByVal value As Boolean)
            Me.isChanged = value
        End Sub

        ''' <summary>
        ''' The first step loads every cached field, the second changes isChanged in the field, and
        ''' the third copies it to slot 14. Skip the last step and the slot keeps its old value.
        ''' </summary>
        Public Sub ValueType___Expr26Set(ByVal value As Boolean)
            Me.GetValueTypeValues
            Me.__Expr26Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Fifteen slots: the 12 of context 3 plus oldTbl, diffList and isChanged at indexes 12 to
        ''' 14 after the offset.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 15)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 15)
            End If
            expectedLocationsCount = 15
            If ((locationReferences((offset + 12)).Name <> "oldTbl")  _
                        OrElse (Not (locationReferences((offset + 12)).Type Is GetType(Entity.DBShema.Table)) = true)) Then
                Return false
            End If
            ' diffList must be exactly a ShemaDiffList at index 13 after the offset.
            If ((locationReferences((offset + 13)).Name <> "diffList")  _
                        OrElse (Not (locationReferences((offset + 13)).Type Is GetType(DBMigration.SqlScriptGenerator.ShemaDiffList)) = true)) Then
                Return false
            End If
            ' isChanged must be a Boolean at index 14. GetValueTypeValues casts that slot to
            ' Boolean.
            If ((locationReferences((offset + 14)).Name <> "isChanged")  _
                        OrElse (Not (locationReferences((offset + 14)).Type Is GetType(Boolean)) = true)) Then
                Return false
            End If
            ' The chain continues through the writable context 3 with the same offset.
            Return CheckDBShema_TypedDataContext3.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext4_ForReadOnly
        Inherits CheckDBShema_TypedDataContext3_ForReadOnly

        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' A read-only copy of slot 14, refreshed by GetValueTypeValues before each evaluation.
        ''' </summary>
        Protected isChanged As Boolean

        Protected ReadOnly Property oldTbl() As Entity.DBShema.Table
            Get
                Return CType(Me.GetVariableValue((12 + Me.locationsOffset)),Entity.DBShema.Table)
            End Get
        End Property

        Protected ReadOnly Property diffList() As DBMigration.SqlScriptGenerator.ShemaDiffList
            Get
                Return CType(Me.GetVariableValue((13 + Me.locationsOffset)),DBMigration.SqlScriptGenerator.ShemaDiffList)
            End Get
        End Property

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

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' This class refreshes the field but has no matching store step, since no expression in it
        ''' writes isChanged.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            Me.isChanged = CType(Me.GetVariableValue((14 + Me.locationsOffset)),Boolean)
            MyBase.GetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree must give the same result as __Expr12Get, including the check of oldVer against
        ''' Nothing.
        ''' </summary>
        Friend Function __Expr12GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.Table)) = Function() If(Me.oldVer Is Nothing, Nothing, Me.oldVer.Tables.ItemByName(Me.newTbl.Name))
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr12Get() As Entity.DBShema.Table
            ' When oldVer is Nothing, the result is Nothing without any lookup. Otherwise the old
            ' table is looked up by newTbl.Name through ItemByName. newTbl must be set, because
            ' only oldVer is checked for Nothing.
            Return If(Me.oldVer Is Nothing, Nothing, Me.oldVer.Tables.ItemByName(Me.newTbl.Name))
        End Function

        Public Function ValueType___Expr12Get() As Entity.DBShema.Table
            Me.GetValueTypeValues
            Return Me.__Expr12Get
        End Function

        Friend Function __Expr14GetTree() As System.Linq.Expressions.Expression
            ' True when the lookup in id 12 left oldTbl as Nothing.
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.oldTbl Is Nothing
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr14Get() As Boolean
            Return Me.oldTbl Is Nothing
        End Function

        Public Function ValueType___Expr14Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr14Get
        End Function

        ''' <summary>
        ''' Returns the current table of the loop from slot 11.
        ''' </summary>
        Friend Function __Expr22GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.Table)) = Function() Me.newTbl
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr22Get() As Entity.DBShema.Table
            Return Me.newTbl
        End Function

        Public Function ValueType___Expr22Get() As Entity.DBShema.Table
            Me.GetValueTypeValues
            Return Me.__Expr22Get
        End Function

        Friend Function __Expr23GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.Table)) = Function() Me.oldTbl
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr23Get() As Entity.DBShema.Table
            Return Me.oldTbl
        End Function

        Public Function ValueType___Expr23Get() As Entity.DBShema.Table
            Me.GetValueTypeValues
            Return Me.__Expr23Get
        End Function

        ''' <summary>
        ''' Returns Params.DBInfo as a DatabaseInfo. Params is reached through the context chain.
        ''' </summary>
        Friend Function __Expr24GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Ixtelix.Data.Info.DatabaseInfo)) = Function() Me.Params.DBInfo
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr24Get() As Ixtelix.Data.Info.DatabaseInfo
            Return Me.Params.DBInfo
        End Function

        Public Function ValueType___Expr24Get() As Ixtelix.Data.Info.DatabaseInfo
            Me.GetValueTypeValues
            Return Me.__Expr24Get
        End Function

        ''' <summary>
        ''' Reads the cached field. ValueType___Expr27Get refreshes it from slot 14 first.
        ''' </summary>
        Friend Function __Expr27GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.isChanged
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr27Get() As Boolean
            Return Me.isChanged
        End Function

        Public Function ValueType___Expr27Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr27Get
        End Function

        ''' <summary>
        ''' Same checks as the writable context 4, except that the chain goes through the read-only
        ''' context 3. Both must describe the same layout.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 15)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 15)
            End If
            expectedLocationsCount = 15
            If ((locationReferences((offset + 12)).Name <> "oldTbl")  _
                        OrElse (Not (locationReferences((offset + 12)).Type Is GetType(Entity.DBShema.Table)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 13)).Name <> "diffList")  _
                        OrElse (Not (locationReferences((offset + 13)).Type Is GetType(DBMigration.SqlScriptGenerator.ShemaDiffList)) = true)) Then
                Return false
            End If
            If ((locationReferences((offset + 14)).Name <> "isChanged")  _
                        OrElse (Not (locationReferences((offset + 14)).Type Is GetType(Boolean)) = true)) Then
                Return false
            End If
            Return CheckDBShema_TypedDataContext3_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Context of a table that the old version lacks: tmpLog in slot 15.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext5
        Inherits CheckDBShema_TypedDataContext4

        ''' <summary>
        ''' Kept equal to the lower levels' offsets through SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' tmpLog is slot 15 after the offset. Its setter writes through to the workflow location.
        ''' </summary>
        Protected Property tmpLog() As String
            Get
                Return CType(Me.GetVariableValue((15 + Me.locationsOffset)),String)
            End Get
            Set(ByVal value As String)
                Me.SetVariableValue((15 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' With exactly 16 locations the offset is 0, and tmpLog is index 15.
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

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' The tree reads CountMissing through the context and must match __Expr16Get.
        ''' </summary>
        Friend Function __Expr16GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.CountMissing
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr16Get() As Integer
            Return Me.CountMissing
        End Function

        Public Function ValueType___Expr16Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr16Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr16Set(ByVal value As Integer)
            Me.CountMissing = value
        End Sub

        ''' <summary>
        ''' Load, assign and store around the Integer assignment, so that any cached value-type
        ''' fields, isChanged among them, are refreshed before the assignment and written back after
        ''' it.
        ''' </summary>
        Public Sub ValueType___Expr16Set(ByVal value As Integer)
            Me.GetValueTypeValues
            Me.__Expr16Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree reads tmpLog from slot 15 through the property.
        ''' </summary>
        Friend Function __Expr18GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpLog
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr18Get() As String
            Return Me.tmpLog
        End Function

        Public Function ValueType___Expr18Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr18Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr18Set(ByVal value As String)
            Me.tmpLog = value
        End Sub

        ''' <summary>
        ''' tmpLog is a String and is written directly by its setter. The store step afterwards also
        ''' writes the freshly loaded isChanged back.
        ''' </summary>
        Public Sub ValueType___Expr18Set(ByVal value As String)
            Me.GetValueTypeValues
            Me.__Expr18Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Sixteen slots: the 15 of context 4 plus tmpLog at index 15 after the offset.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 16)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 16)
            End If
            expectedLocationsCount = 16
            If ((locationReferences((offset + 15)).Name <> "tmpLog")  _
                        OrElse (Not (locationReferences((offset + 15)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            ' The chain continues through the writable context 4, which checks oldTbl, diffList
            ' and isChanged at the same offset.
            Return CheckDBShema_TypedDataContext4.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only mirror of context 5. It validates the same layout through the read-only context 4.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext5_ForReadOnly
        Inherits CheckDBShema_TypedDataContext4_ForReadOnly

        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        Protected ReadOnly Property tmpLog() As String
            Get
                Return CType(Me.GetVariableValue((15 + Me.locationsOffset)),String)
            End Get
        End Property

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

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' For example, a CountMissing of 3 gives 4. The tree and __Expr15Get must compute the same
        ''' value.
        ''' </summary>
        Friend Function __Expr15GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.CountMissing + 1
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr15Get() As Integer
            Return Me.CountMissing + 1
        End Function

        Public Function ValueType___Expr15Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr15Get
        End Function

        ''' <summary>
        ''' Text for a table that the old version lacks: the name passed through Utilities.ToLen
        ''' with 40, then " fehlt". newTbl must be set for Name to be read.
        ''' </summary>
        Friend Function __Expr17GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Utilities.ToLen(Me.newTbl.Name, 40) & " fehlt"
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr17Get() As String
            Return Utilities.ToLen(Me.newTbl.Name, 40) & " fehlt"
        End Function

        Public Function ValueType___Expr17Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr17Get
        End Function

        ''' <summary>
        ''' The tree reads tmpLog from slot 15, as __Expr19Get does.
        ''' </summary>
        Friend Function __Expr19GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpLog
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr19Get() As String
            Return Me.tmpLog
        End Function

        Public Function ValueType___Expr19Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr19Get
        End Function

        Friend Function __Expr20GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.Table)) = Function() Me.newTbl
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr20Get() As Entity.DBShema.Table
            Return Me.newTbl
        End Function

        Public Function ValueType___Expr20Get() As Entity.DBShema.Table
            Me.GetValueTypeValues
            Return Me.__Expr20Get
        End Function

        ''' <summary>
        ''' The tree returns oldTbl from slot 12 and matches __Expr21Get.
        ''' </summary>
        Friend Function __Expr21GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.Table)) = Function() Me.oldTbl
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr21Get() As Entity.DBShema.Table
            Return Me.oldTbl
        End Function

        Public Function ValueType___Expr21Get() As Entity.DBShema.Table
            Me.GetValueTypeValues
            Return Me.__Expr21Get
        End Function

        ''' <summary>
        ''' The slot rules are the same as in the writable context 5, so both Validate methods must
        ''' change together.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 16)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 16)
            End If
            expectedLocationsCount = 16
            If ((locationReferences((offset + 15)).Name <> "tmpLog")  _
                        OrElse (Not (locationReferences((offset + 15)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            Return CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Context of a changed table: tmpLog in slot 15.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext6
        Inherits CheckDBShema_TypedDataContext4

        ''' <summary>
        ''' This offset is set by this class's constructor and forwarded down the chain of context
        ''' 4.
        ''' </summary>
        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        Protected Property tmpLog() As String
            Get
                Return CType(Me.GetVariableValue((15 + Me.locationsOffset)),String)
            End Get
            Set(ByVal value As String)
                Me.SetVariableValue((15 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Uses the 16-slot count that this class's Validate records. With 16 locations the offset
        ''' is 0.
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

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' The tree reads CountChanges through the context and matches __Expr29Get.
        ''' </summary>
        Friend Function __Expr29GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.CountChanges
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr29Get() As Integer
            Return Me.CountChanges
        End Function

        Public Function ValueType___Expr29Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr29Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr29Set(ByVal value As Integer)
            Me.CountChanges = value
        End Sub

        ''' <summary>
        ''' CountChanges is written inside the load and store steps, so the cached isChanged value
        ''' is written back unchanged.
        ''' </summary>
        Public Sub ValueType___Expr29Set(ByVal value As Integer)
            Me.GetValueTypeValues
            Me.__Expr29Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree reads TableStructureChanged through the context and must match __Expr31Get.
        ''' </summary>
        Friend Function __Expr31GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.TableStructureChanged
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr31Get() As Boolean
            Return Me.TableStructureChanged
        End Function

        Public Function ValueType___Expr31Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr31Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr31Set(ByVal value As Boolean)
            Me.TableStructureChanged = value
        End Sub

        Public Sub ValueType___Expr31Set(ByVal value As Boolean)
            Me.GetValueTypeValues
            Me.__Expr31Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' PrimaryKeyStatus is a DiffInfo. The tree and the getter return the same member.
        ''' </summary>
        Friend Function __Expr33GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of DBMigration.SqlScriptGenerator.DiffInfo)) = Function() Me.PrimaryKeyStatus
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr33Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Return Me.PrimaryKeyStatus
        End Function

        Public Function ValueType___Expr33Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Me.GetValueTypeValues
            Return Me.__Expr33Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr33Set(ByVal value As DBMigration.SqlScriptGenerator.DiffInfo)
            Me.PrimaryKeyStatus = value
        End Sub

        ''' <summary>
        ''' Assigns PrimaryKeyStatus inside the same load and store sequence as the other setters.
        ''' </summary>
        Public Sub ValueType___Expr33Set(ByVal value As DBMigration.SqlScriptGenerator.DiffInfo)
            Me.GetValueTypeValues
            Me.__Expr33Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' UniqueKeyStatus is a DiffInfo, like PrimaryKeyStatus.
        ''' </summary>
        Friend Function __Expr35GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of DBMigration.SqlScriptGenerator.DiffInfo)) = Function() Me.UniqueKeyStatus
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr35Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Return Me.UniqueKeyStatus
        End Function

        Public Function ValueType___Expr35Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Me.GetValueTypeValues
            Return Me.__Expr35Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr35Set(ByVal value As DBMigration.SqlScriptGenerator.DiffInfo)
            Me.UniqueKeyStatus = value
        End Sub

        Public Sub ValueType___Expr35Set(ByVal value As DBMigration.SqlScriptGenerator.DiffInfo)
            Me.GetValueTypeValues
            Me.__Expr35Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree reads tmpLog from slot 15 through the writable property.
        ''' </summary>
        Friend Function __Expr37GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpLog
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr37Get() As String
            Return Me.tmpLog
        End Function

        Public Function ValueType___Expr37Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr37Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr37Set(ByVal value As String)
            Me.tmpLog = value
        End Sub

        Public Sub ValueType___Expr37Set(ByVal value As String)
            Me.GetValueTypeValues
            Me.__Expr37Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Checks tmpLog at index 15 after the offset and then chains to the writable context 4
        ''' with that offset.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 16)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 16)
            End If
            expectedLocationsCount = 16
            If ((locationReferences((offset + 15)).Name <> "tmpLog")  _
                        OrElse (Not (locationReferences((offset + 15)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            Return CheckDBShema_TypedDataContext4.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    ''' <summary>
    ''' Read-only mirror of context 6. It reads diffList members and tmpLog without writing them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class CheckDBShema_TypedDataContext6_ForReadOnly
        Inherits CheckDBShema_TypedDataContext4_ForReadOnly

        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        Protected ReadOnly Property tmpLog() As String
            Get
                Return CType(Me.GetVariableValue((15 + Me.locationsOffset)),String)
            End Get
        End Property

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

        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' A CountChanges of 5 gives 6. The tree and __Expr28Get must agree.
        ''' </summary>
        Friend Function __Expr28GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.CountChanges + 1
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr28Get() As Integer
            Return Me.CountChanges + 1
        End Function

        Public Function ValueType___Expr28Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr28Get
        End Function

        ''' <summary>
        ''' Reads a member of diffList, so slot 13 must hold a ShemaDiffList when this runs.
        ''' </summary>
        Friend Function __Expr30GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Boolean)) = Function() Me.diffList.TableStructureChanged
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr30Get() As Boolean
            Return Me.diffList.TableStructureChanged
        End Function

        Public Function ValueType___Expr30Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr30Get
        End Function

        ''' <summary>
        ''' Returns diffList.PrimaryKeyStatus, which the workflow then assigns through id 33.
        ''' </summary>
        Friend Function __Expr32GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of DBMigration.SqlScriptGenerator.DiffInfo)) = Function() Me.diffList.PrimaryKeyStatus
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr32Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Return Me.diffList.PrimaryKeyStatus
        End Function

        Public Function ValueType___Expr32Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Me.GetValueTypeValues
            Return Me.__Expr32Get
        End Function

        ''' <summary>
        ''' Returns diffList.UniqueKeyStatus, which the workflow assigns through id 35.
        ''' </summary>
        Friend Function __Expr34GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of DBMigration.SqlScriptGenerator.DiffInfo)) = Function() Me.diffList.UniqueKeyStatus
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr34Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Return Me.diffList.UniqueKeyStatus
        End Function

        Public Function ValueType___Expr34Get() As DBMigration.SqlScriptGenerator.DiffInfo
            Me.GetValueTypeValues
            Return Me.__Expr34Get
        End Function

        ''' <summary>
        ''' Text for a changed table: the name passed through Utilities.ToLen with 40, then "
        ''' geändert". newTbl must be set.
        ''' </summary>
        Friend Function __Expr36GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Utilities.ToLen(Me.newTbl.Name, 40) & " geändert"
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr36Get() As String
            Return Utilities.ToLen(Me.newTbl.Name, 40) & " geändert"
        End Function

        Public Function ValueType___Expr36Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr36Get
        End Function

        ''' <summary>
        ''' The tree reads tmpLog and matches __Expr38Get.
        ''' </summary>
        Friend Function __Expr38GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpLog
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr38Get() As String
            Return Me.tmpLog
        End Function

        Public Function ValueType___Expr38Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr38Get
        End Function

        Friend Function __Expr39GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.Table)) = Function() Me.newTbl
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr39Get() As Entity.DBShema.Table
            Return Me.newTbl
        End Function

        Public Function ValueType___Expr39Get() As Entity.DBShema.Table
            Me.GetValueTypeValues
            Return Me.__Expr39Get
        End Function

        Friend Function __Expr40GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Entity.DBShema.Table)) = Function() Me.oldTbl
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr40Get() As Entity.DBShema.Table
            Return Me.oldTbl
        End Function

        Public Function ValueType___Expr40Get() As Entity.DBShema.Table
            Me.GetValueTypeValues
            Return Me.__Expr40Get
        End Function

        ''' <summary>
        ''' The slot rules are the same as in the writable context 6. The chain goes through the
        ''' read-only context 4.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 16)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (locationReferences.Count - 16)
            End If
            expectedLocationsCount = 16
            If ((locationReferences((offset + 15)).Name <> "tmpLog")  _
                        OrElse (Not (locationReferences((offset + 15)).Type Is GetType(String)) = true)) Then
                Return false
            End If
            Return CheckDBShema_TypedDataContext4_ForReadOnly.Validate(locationReferences, validateLocationCount:=False, offset:=offset)
        End Function
    End Class

    Partial Private Class CheckDBShema_TypedDataContext7
        ''' <summary>
        ''' The offset for tmpLog at this level. It is set by SetLocationsOffset and forwarded to
        ''' context 4.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' tmpLog is slot 15 after the offset, the slot that this class's Validate checks by name
        ''' and type.
        ''' </summary>
        Protected Property tmpLog() As String
            Get
                Return CType(Me.GetVariableValue((15 + Me.locationsOffset)),String)
            End Get
            Set(ByVal value As String)
                Me.SetVariableValue((15 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' The offset comes from the count of 16 that this class's Validate records. False keeps
        ''' context 4 from using its own count of 15.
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
        ''' Forwards to CompiledDataContext.GetCompiledDataContextCache in the same way as the other
        ''' contexts.
        ''' </summary>
        Friend Shared Shadows Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As System.Activities.ActivityContext, ByVal compiledRoot As System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As System.Activities.XamlIntegration.CompiledDataContext()
            Return System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset for tmpLog and passes it down, so oldTbl, diffList and isChanged are
        ''' read with the same shift.
        ''' </summary>
        Public Overridable Shadows Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' The tree reads CountNoChanges and must match __Expr48Get.
        ''' </summary>
        Friend Function __Expr48GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of Integer)) = Function() Me.CountNoChanges
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr48Get() As Integer
            Return Me.CountNoChanges
        End Function

        Public Function ValueType___Expr48Get() As Integer
            Me.GetValueTypeValues
            Return Me.__Expr48Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr48Set(ByVal value As Integer)
            Me.CountNoChanges = value
        End Sub

        ''' <summary>
        ''' Assigns CountNoChanges between reloading and storing the cached value-type fields, so
        ''' isChanged in slot 14 keeps its current value.
        ''' </summary>
        Public Sub ValueType___Expr48Set(ByVal value As Integer)
            Me.GetValueTypeValues
            Me.__Expr48Set(value)
            Me.SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree reads tmpLog from slot 15 through the writable property.
        ''' </summary>
        Friend Function __Expr50GetTree() As System.Linq.Expressions.Expression
            Dim expressionTree As System.Linq.Expressions.Expression(Of System.Func(Of String)) = Function() Me.tmpLog
            Return RewriteExpressionTree(expressionTree)
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr50Get() As String
            Return Me.tmpLog
        End Function

        Public Function ValueType___Expr50Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr50Get
        End Function

        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr50Set(ByVal value As String)
            Me.tmpLog = value
        End Sub

        ''' <summary>
        ''' tmpLog is written directly to slot 15. The load and store around it leave the cached
        ''' isChanged as it was in slot 14.
        ''' </summary>
        Public Sub ValueType___Expr50Set(ByVal value As String)
            Me.GetValueTypeValues
            Me.__Expr50Set(value)
            Me.SetValueTypeValues
        End Sub

    End Class
End Class
