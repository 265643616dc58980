Imports System.Activities
Imports System.Activities.Expressions
Imports System.Activities.Statements
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Ixtelix.Data
Imports Entity.DBShema
Imports Ixtelix.Data.Info
Imports DBMigration.SqlScriptGenerator

Partial Public Class Workflow1
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot
    
    ''' <summary>
    ''' Evaluates the workflow expression with the given number against the locations passed in for
    ''' this call. Numbers 0 to 179 each map to exactly one branch. That numbering must stay in step
    ''' with the numbers the workflow gives its expressions, because inserting or moving a branch
    ''' makes every later number run a different expression.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0")>  _
    <System.ComponentModel.Browsable(false)>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function InvokeExpression(ByVal expressionId As Integer, ByVal locations As System.Collections.Generic.IList(Of System.Activities.Location)) As Object Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        ' The root is set on the first call and kept on later calls. Anything that reads
        ' rootActivity sees it empty until some expression has been evaluated.
        If (Me.rootActivity Is Nothing) Then 
            ' The assignment runs before the number is checked. So a call with a number outside 0
            ' to 179, which falls through to Nothing below, still leaves rootActivity pointing at
            ' this instance. Because the stored value is always Me, a later call could only ever
            ' store the same object again.
            Me.rootActivity = Me
        End If
        ' Results come back in two shapes. A ForReadOnly context returns the expression's current
        ' value. A plain context returns a Location(Of T) built from a get and set pair, which the
        ' workflow needs wherever the expression is the target of an assignment.
        If (expressionId = 0) Then 
            ' The locations list goes straight into the constructor. This method never reads or
            ' checks it, so an empty list or Nothing reaches the context unchanged, and the result
            ' then depends on the context class. The second constructor argument is True in every
            ' branch of this method.
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            ' The return type is Object, so a value-type result from the getter is boxed on the
            ' way out. The value is read at the time of this call. Asking for number 0 again later
            ' builds another context and calls the getter again instead of reusing this result.
            Return context.ValueType___Expr0Get
        ElseIf (expressionId = 1) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr1Get
        ElseIf (expressionId = 2) Then 
            ' The ElseIf chain is tested from top to bottom, so number 2 matches only after the
            ' tests for 0 and 1 fail. In general a call with number n makes n failed comparisons
            ' before its own branch matches.
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr2Get
        ElseIf (expressionId = 3) Then 
            ' This is the first assignable target, a DateTime. The type argument of GetLocation
            ' has to match the type of the getter and setter passed with it, so changing the
            ' variable's type means changing both together.
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' Only the plain context class is used wherever a Set method is passed, which is why
            ' this branch does not use the ForReadOnly class like its neighbours. Both AddressOf
            ' expressions bind to the context object built on the line above. The location's get
            ' and set therefore run against that object, which was made from this call's
            ' locations.
            Return context.GetLocation(Of System.DateTime)(AddressOf context.ValueType___Expr3Get, AddressOf context.ValueType___Expr3Set)
        ElseIf (expressionId = 4) Then 
            ' After the location at 3, numbers 4 and 5 go back to the read-only class of context
            ' 2. Whether a branch returns a value or a location is fixed per number, not per
            ' context.
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr4Get
        ElseIf (expressionId = 5) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            ' A call with 5 makes five failed tests, matches on the sixth and returns the value of
            ' ValueType___Expr5Get from context 2's read-only class. A call with 6, one higher,
            ' builds a context 3 object instead.
            Return context.ValueType___Expr5Get
        ElseIf (expressionId = 6) Then 
            ' Context 3 starts here. A given number is always paired with the same
            ' context class, and a new context is built from the supplied locations on every call.
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            ' Context 3 runs without a break from 6 to 19. Its only assignable numbers are 9 and
            ' 16, so the other twelve return values.
            Return context.ValueType___Expr6Get
        ElseIf (expressionId = 7) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr7Get
        ElseIf (expressionId = 8) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr8Get
        ElseIf (expressionId = 9) Then 
            ' This is a Boolean target. The one at 16 below is a second Boolean target in the same
            ' context class.
            Dim context As Workflow1_TypedDataContext3 = New Workflow1_TypedDataContext3(locations, true)
            ' A call with 9 builds Workflow1_TypedDataContext3 and returns a Location(Of Boolean)
            ' made from ValueType___Expr9Get and ValueType___Expr9Set. A call with 8 returns only
            ' the current result of ValueType___Expr8Get, and no setter is passed with it.
            Return context.GetLocation(Of System.Boolean)(AddressOf context.ValueType___Expr9Get, AddressOf context.ValueType___Expr9Set)
        ElseIf (expressionId = 10) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr10Get
        ElseIf (expressionId = 11) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr11Get
        ElseIf (expressionId = 12) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr12Get
        ElseIf (expressionId = 13) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr13Get
        ElseIf (expressionId = 14) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            ' Numbers 10 to 15 are six read-only context 3 branches in a row, and only 16 breaks
            ' the run with a Boolean location.
            Return context.ValueType___Expr14Get
        ElseIf (expressionId = 15) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr15Get
        ElseIf (expressionId = 16) Then 
            Dim context As Workflow1_TypedDataContext3 = New Workflow1_TypedDataContext3(locations, true)
            ' The getter and setter passed here both carry the suffix 16, the same as the branch
            ' number. Every assignable branch keeps that match. If a getter of one number were
            ' paired with a setter of another, the location would read one expression and write a
            ' different one.
            Return context.GetLocation(Of System.Boolean)(AddressOf context.ValueType___Expr16Get, AddressOf context.ValueType___Expr16Set)
        ElseIf (expressionId = 17) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr17Get
        ElseIf (expressionId = 18) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            Return context.ValueType___Expr18Get
        ElseIf (expressionId = 19) Then 
            Dim context As Workflow1_TypedDataContext3_ForReadOnly = New Workflow1_TypedDataContext3_ForReadOnly(locations, true)
            ' Number 19 is the last context 3 branch, and 20 moves back to context 2. Context 3's
            ' numbers are therefore exactly 6 to 19.
            Return context.ValueType___Expr19Get
        ElseIf (expressionId = 20) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            ' The jump from context 3 at 19 back to context 2 at 20 shows that the context classes
            ' are not laid out in number order. Each branch names its own class and has to be read
            ' on its own.
            Return context.ValueType___Expr20Get
        ElseIf (expressionId = 21) Then 
            ' Context 2 resumes at 20 and keeps going through 33. It mixes read-only numbers with
            ' the assignable targets at 21, 23, 26, 29, 31 and 33, and every number from 20 to 33
            ' uses some class of context 2.
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' This is the only expression here that hands back a DBDefinitionFile location.
            Return context.GetLocation(Of Entity.DBShema.DBDefinitionFile)(AddressOf context.ValueType___Expr21Get, AddressOf context.ValueType___Expr21Set)
        ElseIf (expressionId = 22) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr22Get
        ElseIf (expressionId = 23) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' DBVersion targets sit at 23, 26, 29, 31 and 33. Each comes right after a read-only
            ' expression in the same context class.
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr23Get, AddressOf context.ValueType___Expr23Set)
        ElseIf (expressionId = 24) Then 
            ' Numbers 24 and 25 return values from the read-only class. Then 26 returns a
            ' DBVersion location from the plain class, so a caller asking for 25 gets a value
            ' while one asking for 26 gets something it can assign to.
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr24Get
        ElseIf (expressionId = 25) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr25Get
        ElseIf (expressionId = 26) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr26Get, AddressOf context.ValueType___Expr26Set)
        ElseIf (expressionId = 27) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            ' The read-only numbers 27, 28, 30 and 32 sit between DBVersion targets. Each builds
            ' the read-only class, so asking for one of them never yields anything assignable.
            Return context.ValueType___Expr27Get
        ElseIf (expressionId = 28) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr28Get
        ElseIf (expressionId = 29) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr29Get, AddressOf context.ValueType___Expr29Set)
        ElseIf (expressionId = 30) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr30Get
        ElseIf (expressionId = 31) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr31Get, AddressOf context.ValueType___Expr31Set)
        ElseIf (expressionId = 32) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr32Get
        ElseIf (expressionId = 33) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' Number 33 is the last DBVersion target. The DBVersion branches differ from each
            ' other only in the getter and setter numbers, and the type argument stays
            ' Entity.DBShema.DBVersion throughout.
            Return context.GetLocation(Of Entity.DBShema.DBVersion)(AddressOf context.ValueType___Expr33Get, AddressOf context.ValueType___Expr33Set)
        ElseIf (expressionId = 34) Then 
            ' Context 4 serves only 34 to 38, and none of them are assignable.
            Dim context As Workflow1_TypedDataContext4_ForReadOnly = New Workflow1_TypedDataContext4_ForReadOnly(locations, true)
            ' Number 34 is reached after the context 2 run ends at 33. The five context 4 numbers
            ' sit together, and 39 goes straight back to context 2.
            Return context.ValueType___Expr34Get
        ElseIf (expressionId = 35) Then 
            Dim context As Workflow1_TypedDataContext4_ForReadOnly = New Workflow1_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr35Get
        ElseIf (expressionId = 36) Then 
            Dim context As Workflow1_TypedDataContext4_ForReadOnly = New Workflow1_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr36Get
        ElseIf (expressionId = 37) Then 
            Dim context As Workflow1_TypedDataContext4_ForReadOnly = New Workflow1_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr37Get
        ElseIf (expressionId = 38) Then 
            Dim context As Workflow1_TypedDataContext4_ForReadOnly = New Workflow1_TypedDataContext4_ForReadOnly(locations, true)
            Return context.ValueType___Expr38Get
        ElseIf (expressionId = 39) Then 
            ' From 39 to 48 the numbers are context 2 again. Numbers 39 to 43, 45 and 46 read
            ' values, and 44, 47 and 48 return locations.
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr39Get
        ElseIf (expressionId = 40) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr40Get
        ElseIf (expressionId = 41) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr41Get
        ElseIf (expressionId = 42) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr42Get
        ElseIf (expressionId = 43) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr43Get
        ElseIf (expressionId = 44) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' This is an Int32 target. The ones at 47 and 48 below are further Int32 targets in
            ' the same context class, written one after the other.
            Return context.GetLocation(Of System.Int32)(AddressOf context.ValueType___Expr44Get, AddressOf context.ValueType___Expr44Set)
        ElseIf (expressionId = 45) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr45Get
        ElseIf (expressionId = 46) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr46Get
        ElseIf (expressionId = 47) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' The Int32 targets do not follow the DBVersion pattern of one read before each
            ' location. Number 48 comes straight after the assignable 47.
            Return context.GetLocation(Of System.Int32)(AddressOf context.ValueType___Expr47Get, AddressOf context.ValueType___Expr47Set)
        ElseIf (expressionId = 48) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' A call with 48 fails 48 tests, then builds Workflow1_TypedDataContext2 and returns a
            ' Location(Of Int32) made from ValueType___Expr48Get and ValueType___Expr48Set.
            Return context.GetLocation(Of System.Int32)(AddressOf context.ValueType___Expr48Get, AddressOf context.ValueType___Expr48Set)
        ElseIf (expressionId = 49) Then 
            ' Context 5 serves only 49 and 50.
            Dim context As Workflow1_TypedDataContext5_ForReadOnly = New Workflow1_TypedDataContext5_ForReadOnly(locations, true)
            ' Numbers 49 and 50 are all of context 5, and both come from its read-only class. Then
            ' 51 to 54 go back to the read-only class of context 2.
            Return context.ValueType___Expr49Get
        ElseIf (expressionId = 50) Then 
            Dim context As Workflow1_TypedDataContext5_ForReadOnly = New Workflow1_TypedDataContext5_ForReadOnly(locations, true)
            Return context.ValueType___Expr50Get
        ElseIf (expressionId = 51) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr51Get
        ElseIf (expressionId = 52) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr52Get
        ElseIf (expressionId = 53) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr53Get
        ElseIf (expressionId = 54) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            ' Numbers 51 to 54 close this stretch of context 2. All four return values, and 55
            ' switches to context 6.
            Return context.ValueType___Expr54Get
        ElseIf (expressionId = 55) Then 
            ' Context 6 covers 55 to 62 and 66 to 70, with 63 to 65 in context 7
            ' between them. The context is chosen by number, not by position in this list.
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            ' Each of 55 to 62 and 66 to 70 uses the read-only class of context 6, so context 6
            ' has no assignable number in this method. All thirteen of its numbers return values.
            Return context.ValueType___Expr55Get
        ElseIf (expressionId = 56) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr56Get
        ElseIf (expressionId = 57) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr57Get
        ElseIf (expressionId = 58) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr58Get
        ElseIf (expressionId = 59) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr59Get
        ElseIf (expressionId = 60) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr60Get
        ElseIf (expressionId = 61) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr61Get
        ElseIf (expressionId = 62) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr62Get
        ElseIf (expressionId = 63) Then 
            Dim context As Workflow1_TypedDataContext7_ForReadOnly = New Workflow1_TypedDataContext7_ForReadOnly(locations, true)
            ' Context 7 serves only 63, 64 and 65, and all three are read-only. Because they sit
            ' between two runs of context 6, a branch's class cannot be inferred from its
            ' neighbours.
            Return context.ValueType___Expr63Get
        ElseIf (expressionId = 64) Then 
            Dim context As Workflow1_TypedDataContext7_ForReadOnly = New Workflow1_TypedDataContext7_ForReadOnly(locations, true)
            ' A call with 64 fails 64 tests, builds Workflow1_TypedDataContext7_ForReadOnly from
            ' the caller's locations and returns the current result of ValueType___Expr64Get.
            Return context.ValueType___Expr64Get
        ElseIf (expressionId = 65) Then 
            Dim context As Workflow1_TypedDataContext7_ForReadOnly = New Workflow1_TypedDataContext7_ForReadOnly(locations, true)
            Return context.ValueType___Expr65Get
        ElseIf (expressionId = 66) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr66Get
        ElseIf (expressionId = 67) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr67Get
        ElseIf (expressionId = 68) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr68Get
        ElseIf (expressionId = 69) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr69Get
        ElseIf (expressionId = 70) Then 
            Dim context As Workflow1_TypedDataContext6_ForReadOnly = New Workflow1_TypedDataContext6_ForReadOnly(locations, true)
            Return context.ValueType___Expr70Get
        ElseIf (expressionId = 71) Then 
            ' In context 9, 75 to 82 are mostly assignable. There is a Boolean at
            ' 75, schema differences at 76 and 82, and counts at 77, 80 and 81.
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            ' Numbers 71 to 74 read values from the read-only class of context 9 before its
            ' assignable run begins.
            Return context.ValueType___Expr71Get
        ElseIf (expressionId = 72) Then 
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            Return context.ValueType___Expr72Get
        ElseIf (expressionId = 73) Then 
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            Return context.ValueType___Expr73Get
        ElseIf (expressionId = 74) Then 
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            ' Number 74 is the last read-only branch before 75. From 75 to 82, only 78 and 79 use
            ' the read-only class.
            Return context.ValueType___Expr74Get
        ElseIf (expressionId = 75) Then 
            Dim context As Workflow1_TypedDataContext9 = New Workflow1_TypedDataContext9(locations, true)
            Return context.GetLocation(Of System.Boolean)(AddressOf context.ValueType___Expr75Get, AddressOf context.ValueType___Expr75Set)
        ElseIf (expressionId = 76) Then 
            Dim context As Workflow1_TypedDataContext9 = New Workflow1_TypedDataContext9(locations, true)
            ' The location lets the workflow store a DiffInfo result into its variable. The same
            ' type is written again at 82.
            Return context.GetLocation(Of SqlScriptGenerator.DiffInfo)(AddressOf context.ValueType___Expr76Get, AddressOf context.ValueType___Expr76Set)
        ElseIf (expressionId = 77) Then 
            Dim context As Workflow1_TypedDataContext9 = New Workflow1_TypedDataContext9(locations, true)
            ' Numbers 77, 80 and 81 all return a Location(Of Int32) from context 9. Numbers 78 and
            ' 79 between them return plain values from the read-only class of the same context.
            Return context.GetLocation(Of System.Int32)(AddressOf context.ValueType___Expr77Get, AddressOf context.ValueType___Expr77Set)
        ElseIf (expressionId = 78) Then 
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            Return context.ValueType___Expr78Get
        ElseIf (expressionId = 79) Then 
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            Return context.ValueType___Expr79Get
        ElseIf (expressionId = 80) Then 
            Dim context As Workflow1_TypedDataContext9 = New Workflow1_TypedDataContext9(locations, true)
            ' A call with 80 fails 80 tests, builds Workflow1_TypedDataContext9 and returns a
            ' location made from ValueType___Expr80Get and ValueType___Expr80Set. A call with 79
            ' uses the same context number through its read-only class and gets a value.
            Return context.GetLocation(Of System.Int32)(AddressOf context.ValueType___Expr80Get, AddressOf context.ValueType___Expr80Set)
        ElseIf (expressionId = 81) Then 
            Dim context As Workflow1_TypedDataContext9 = New Workflow1_TypedDataContext9(locations, true)
            Return context.GetLocation(Of System.Int32)(AddressOf context.ValueType___Expr81Get, AddressOf context.ValueType___Expr81Set)
        ElseIf (expressionId = 82) Then 
            Dim context As Workflow1_TypedDataContext9 = New Workflow1_TypedDataContext9(locations, true)
            Return context.GetLocation(Of SqlScriptGenerator.DiffInfo)(AddressOf context.ValueType___Expr82Get, AddressOf context.ValueType___Expr82Set)
        ElseIf (expressionId = 83) Then 
            ' Context 10 holds the text targets 87, 89, 92, 94, 96 and 98. Each
            ' assignable String location follows a read-only expression in the same context class.
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            ' Context 10 covers 83 to 98 without interruption. Numbers 83 to 86 read values before
            ' its first String target at 87.
            Return context.ValueType___Expr83Get
        ElseIf (expressionId = 84) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            Return context.ValueType___Expr84Get
        ElseIf (expressionId = 85) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            Return context.ValueType___Expr85Get
        ElseIf (expressionId = 86) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            ' Number 86 is the last of the four read-only numbers that open context 10.
            Return context.ValueType___Expr86Get
        ElseIf (expressionId = 87) Then 
            Dim context As Workflow1_TypedDataContext10 = New Workflow1_TypedDataContext10(locations, true)
            ' A call with 87 returns a Location(Of String) made from ValueType___Expr87Get and
            ' ValueType___Expr87Set. A call with 88 goes through the read-only class and returns
            ' only the current result of ValueType___Expr88Get.
            Return context.GetLocation(Of System.String)(AddressOf context.ValueType___Expr87Get, AddressOf context.ValueType___Expr87Set)
        ElseIf (expressionId = 88) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            Return context.ValueType___Expr88Get
        ElseIf (expressionId = 89) Then 
            Dim context As Workflow1_TypedDataContext10 = New Workflow1_TypedDataContext10(locations, true)
            Return context.GetLocation(Of System.String)(AddressOf context.ValueType___Expr89Get, AddressOf context.ValueType___Expr89Set)
        ElseIf (expressionId = 90) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            ' Numbers 90 and 91 both read values. This is the one place in context 10's run where
            ' two read-only branches sit between String targets, and everywhere else there is one.
            Return context.ValueType___Expr90Get
        ElseIf (expressionId = 91) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            Return context.ValueType___Expr91Get
        ElseIf (expressionId = 92) Then 
            Dim context As Workflow1_TypedDataContext10 = New Workflow1_TypedDataContext10(locations, true)
            Return context.GetLocation(Of System.String)(AddressOf context.ValueType___Expr92Get, AddressOf context.ValueType___Expr92Set)
        ElseIf (expressionId = 93) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            Return context.ValueType___Expr93Get
        ElseIf (expressionId = 94) Then 
            Dim context As Workflow1_TypedDataContext10 = New Workflow1_TypedDataContext10(locations, true)
            ' The String location at 94 is built exactly like those at 87, 89 and 92. Only the
            ' suffix of the getter and setter changes, and that suffix equals the branch number.
            Return context.GetLocation(Of System.String)(AddressOf context.ValueType___Expr94Get, AddressOf context.ValueType___Expr94Set)
        ElseIf (expressionId = 95) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            Return context.ValueType___Expr95Get
        ElseIf (expressionId = 96) Then 
            Dim context As Workflow1_TypedDataContext10 = New Workflow1_TypedDataContext10(locations, true)
            Return context.GetLocation(Of System.String)(AddressOf context.ValueType___Expr96Get, AddressOf context.ValueType___Expr96Set)
        ElseIf (expressionId = 97) Then 
            Dim context As Workflow1_TypedDataContext10_ForReadOnly = New Workflow1_TypedDataContext10_ForReadOnly(locations, true)
            Return context.ValueType___Expr97Get
        ElseIf (expressionId = 98) Then 
            Dim context As Workflow1_TypedDataContext10 = New Workflow1_TypedDataContext10(locations, true)
            ' Number 98 ends context 10. The next three numbers, 99 to 101, go back to the
            ' read-only class of context 9, last used at 82.
            Return context.GetLocation(Of System.String)(AddressOf context.ValueType___Expr98Get, AddressOf context.ValueType___Expr98Set)
        ElseIf (expressionId = 99) Then 
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            Return context.ValueType___Expr99Get
        ElseIf (expressionId = 100) Then 
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            Return context.ValueType___Expr100Get
        ElseIf (expressionId = 101) Then 
            Dim context As Workflow1_TypedDataContext9_ForReadOnly = New Workflow1_TypedDataContext9_ForReadOnly(locations, true)
            Return context.ValueType___Expr101Get
        ElseIf (expressionId = 102) Then 
            ' Context 8 first appears at 102 and is used again at 119 to 125, 128
            ' and 157, so its numbers are not contiguous.
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            ' Number 102 is a single context 8 branch between context 9 at 101 and context 11 at
            ' 103.
            Return context.ValueType___Expr102Get
        ElseIf (expressionId = 103) Then 
            ' Context 11 serves 103, 104 and 111 to 118. Context 12 takes 105 to
            ' 110 in between.
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            ' Context 11 is entered here straight after context 8 at 102, and its first two
            ' numbers, 103 and 104, both return values.
            Return context.ValueType___Expr103Get
        ElseIf (expressionId = 104) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            Return context.ValueType___Expr104Get
        ElseIf (expressionId = 105) Then 
            Dim context As Workflow1_TypedDataContext12_ForReadOnly = New Workflow1_TypedDataContext12_ForReadOnly(locations, true)
            ' Context 12's read-only class serves 105 and 107 to 110. Only 106, between them, uses
            ' its plain class.
            Return context.ValueType___Expr105Get
        ElseIf (expressionId = 106) Then 
            ' This is the only assignable expression of context 12, a String.
            Dim context As Workflow1_TypedDataContext12 = New Workflow1_TypedDataContext12(locations, true)
            Return context.GetLocation(Of System.String)(AddressOf context.ValueType___Expr106Get, AddressOf context.ValueType___Expr106Set)
        ElseIf (expressionId = 107) Then 
            Dim context As Workflow1_TypedDataContext12_ForReadOnly = New Workflow1_TypedDataContext12_ForReadOnly(locations, true)
            Return context.ValueType___Expr107Get
        ElseIf (expressionId = 108) Then 
            Dim context As Workflow1_TypedDataContext12_ForReadOnly = New Workflow1_TypedDataContext12_ForReadOnly(locations, true)
            Return context.ValueType___Expr108Get
        ElseIf (expressionId = 109) Then 
            Dim context As Workflow1_TypedDataContext12_ForReadOnly = New Workflow1_TypedDataContext12_ForReadOnly(locations, true)
            Return context.ValueType___Expr109Get
        ElseIf (expressionId = 110) Then 
            Dim context As Workflow1_TypedDataContext12_ForReadOnly = New Workflow1_TypedDataContext12_ForReadOnly(locations, true)
            ' Number 110 is the last context 12 branch, and 111 goes back to context 11.
            Return context.ValueType___Expr110Get
        ElseIf (expressionId = 111) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            ' Numbers 111 to 118 all read values from the read-only class of context 11. Context
            ' 11 therefore has ten numbers in this method, and none of them is assignable.
            Return context.ValueType___Expr111Get
        ElseIf (expressionId = 112) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            Return context.ValueType___Expr112Get
        ElseIf (expressionId = 113) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            Return context.ValueType___Expr113Get
        ElseIf (expressionId = 114) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            Return context.ValueType___Expr114Get
        ElseIf (expressionId = 115) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            Return context.ValueType___Expr115Get
        ElseIf (expressionId = 116) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            Return context.ValueType___Expr116Get
        ElseIf (expressionId = 117) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            Return context.ValueType___Expr117Get
        ElseIf (expressionId = 118) Then 
            Dim context As Workflow1_TypedDataContext11_ForReadOnly = New Workflow1_TypedDataContext11_ForReadOnly(locations, true)
            Return context.ValueType___Expr118Get
        ElseIf (expressionId = 119) Then 
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            ' Context 8 resumes at 119 and runs through 125. Of the numbers in that run, 123 is
            ' the only one that uses the plain class.
            Return context.ValueType___Expr119Get
        ElseIf (expressionId = 120) Then 
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            Return context.ValueType___Expr120Get
        ElseIf (expressionId = 121) Then 
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            ' A call with 121 fails 121 tests, builds Workflow1_TypedDataContext8_ForReadOnly and
            ' returns the current result of ValueType___Expr121Get.
            Return context.ValueType___Expr121Get
        ElseIf (expressionId = 122) Then 
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            Return context.ValueType___Expr122Get
        ElseIf (expressionId = 123) Then 
            Dim context As Workflow1_TypedDataContext8 = New Workflow1_TypedDataContext8(locations, true)
            ' This is the only Int32 target of context 8.
            Return context.GetLocation(Of System.Int32)(AddressOf context.ValueType___Expr123Get, AddressOf context.ValueType___Expr123Set)
        ElseIf (expressionId = 124) Then 
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            Return context.ValueType___Expr124Get
        ElseIf (expressionId = 125) Then 
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            ' Number 125 closes the context 8 run that began at 119, and the next two numbers move
            ' to context 13.
            Return context.ValueType___Expr125Get
        ElseIf (expressionId = 126) Then 
            ' Context 13 serves only 126 and 127.
            Dim context As Workflow1_TypedDataContext13_ForReadOnly = New Workflow1_TypedDataContext13_ForReadOnly(locations, true)
            Return context.ValueType___Expr126Get
        ElseIf (expressionId = 127) Then 
            Dim context As Workflow1_TypedDataContext13_ForReadOnly = New Workflow1_TypedDataContext13_ForReadOnly(locations, true)
            Return context.ValueType___Expr127Get
        ElseIf (expressionId = 128) Then 
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            ' Number 128 returns to context 8 for one read. After it, context 8 is not used again
            ' until 157.
            Return context.ValueType___Expr128Get
        ElseIf (expressionId = 129) Then 
            ' Context 15 serves 129 to 134, with a single String target at 131.
            Dim context As Workflow1_TypedDataContext15_ForReadOnly = New Workflow1_TypedDataContext15_ForReadOnly(locations, true)
            Return context.ValueType___Expr129Get
        ElseIf (expressionId = 130) Then 
            Dim context As Workflow1_TypedDataContext15_ForReadOnly = New Workflow1_TypedDataContext15_ForReadOnly(locations, true)
            Return context.ValueType___Expr130Get
        ElseIf (expressionId = 131) Then 
            Dim context As Workflow1_TypedDataContext15 = New Workflow1_TypedDataContext15(locations, true)
            ' A call with 131 fails 131 tests, builds Workflow1_TypedDataContext15 and returns a
            ' Location(Of String). Its neighbours 130 and 132 use the read-only class of the same
            ' context and return values.
            Return context.GetLocation(Of System.String)(AddressOf context.ValueType___Expr131Get, AddressOf context.ValueType___Expr131Set)
        ElseIf (expressionId = 132) Then 
            Dim context As Workflow1_TypedDataContext15_ForReadOnly = New Workflow1_TypedDataContext15_ForReadOnly(locations, true)
            Return context.ValueType___Expr132Get
        ElseIf (expressionId = 133) Then 
            Dim context As Workflow1_TypedDataContext15_ForReadOnly = New Workflow1_TypedDataContext15_ForReadOnly(locations, true)
            ' Numbers 132 to 134 end context 15 with three read-only branches, and 135 starts
            ' context 14.
            Return context.ValueType___Expr133Get
        ElseIf (expressionId = 134) Then 
            Dim context As Workflow1_TypedDataContext15_ForReadOnly = New Workflow1_TypedDataContext15_ForReadOnly(locations, true)
            Return context.ValueType___Expr134Get
        ElseIf (expressionId = 135) Then 
            ' Context 14 covers 135 to 156. The exceptions are 140 and 141,
            ' which use the sixteenth, and 154 and 155, which use the seventeenth.
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            ' Take 135 to 156 and remove the four numbers that belong to contexts 16 and 17. That
            ' leaves eighteen numbers for context 14, and fourteen of them are read-only.
            Return context.ValueType___Expr135Get
        ElseIf (expressionId = 136) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr136Get
        ElseIf (expressionId = 137) Then 
            Dim context As Workflow1_TypedDataContext14 = New Workflow1_TypedDataContext14(locations, true)
            ' This context class has DateTime targets at 137 and 143, a Boolean at 139 and a
            ' TimeSpan at 145.
            Return context.GetLocation(Of System.DateTime)(AddressOf context.ValueType___Expr137Get, AddressOf context.ValueType___Expr137Set)
        ElseIf (expressionId = 138) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            ' Number 138 reads a value between the DateTime location at 137 and the Boolean
            ' location at 139.
            Return context.ValueType___Expr138Get
        ElseIf (expressionId = 139) Then 
            Dim context As Workflow1_TypedDataContext14 = New Workflow1_TypedDataContext14(locations, true)
            Return context.GetLocation(Of System.Boolean)(AddressOf context.ValueType___Expr139Get, AddressOf context.ValueType___Expr139Set)
        ElseIf (expressionId = 140) Then 
            Dim context As Workflow1_TypedDataContext16_ForReadOnly = New Workflow1_TypedDataContext16_ForReadOnly(locations, true)
            ' Context 16 serves only 140 and 141, and both return values.
            Return context.ValueType___Expr140Get
        ElseIf (expressionId = 141) Then 
            Dim context As Workflow1_TypedDataContext16_ForReadOnly = New Workflow1_TypedDataContext16_ForReadOnly(locations, true)
            Return context.ValueType___Expr141Get
        ElseIf (expressionId = 142) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            ' Coming back to context 14 at 142 builds a new context 14 object. Nothing from the
            ' object built for 139 carries over, because each branch builds its own.
            Return context.ValueType___Expr142Get
        ElseIf (expressionId = 143) Then 
            Dim context As Workflow1_TypedDataContext14 = New Workflow1_TypedDataContext14(locations, true)
            Return context.GetLocation(Of System.DateTime)(AddressOf context.ValueType___Expr143Get, AddressOf context.ValueType___Expr143Set)
        ElseIf (expressionId = 144) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr144Get
        ElseIf (expressionId = 145) Then 
            Dim context As Workflow1_TypedDataContext14 = New Workflow1_TypedDataContext14(locations, true)
            ' This is a TimeSpan target in the same context class as the DateTime targets at 137
            ' and 143.
            Return context.GetLocation(Of System.TimeSpan)(AddressOf context.ValueType___Expr145Get, AddressOf context.ValueType___Expr145Set)
        ElseIf (expressionId = 146) Then 
            ' From 146 to 153, every number reads a value from context 14's read-only class. The
            ' next change of class comes at 154.
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr146Get
        ElseIf (expressionId = 147) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr147Get
        ElseIf (expressionId = 148) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr148Get
        ElseIf (expressionId = 149) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr149Get
        ElseIf (expressionId = 150) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr150Get
        ElseIf (expressionId = 151) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr151Get
        ElseIf (expressionId = 152) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr152Get
        ElseIf (expressionId = 153) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            Return context.ValueType___Expr153Get
        ElseIf (expressionId = 154) Then 
            Dim context As Workflow1_TypedDataContext17_ForReadOnly = New Workflow1_TypedDataContext17_ForReadOnly(locations, true)
            ' Numbers 154 and 155 are the only ones that use context 17. Number 156 goes back to
            ' context 14 for one last read.
            Return context.ValueType___Expr154Get
        ElseIf (expressionId = 155) Then 
            Dim context As Workflow1_TypedDataContext17_ForReadOnly = New Workflow1_TypedDataContext17_ForReadOnly(locations, true)
            Return context.ValueType___Expr155Get
        ElseIf (expressionId = 156) Then 
            Dim context As Workflow1_TypedDataContext14_ForReadOnly = New Workflow1_TypedDataContext14_ForReadOnly(locations, true)
            ' Number 156 is the final context 14 branch. After it, 157 goes to context 8 and 158
            ' to context 18.
            Return context.ValueType___Expr156Get
        ElseIf (expressionId = 157) Then 
            Dim context As Workflow1_TypedDataContext8_ForReadOnly = New Workflow1_TypedDataContext8_ForReadOnly(locations, true)
            ' Number 157 is the last context 8 branch. It matches after 157 failed tests.
            Return context.ValueType___Expr157Get
        ElseIf (expressionId = 158) Then 
            ' Context 18 serves only 158 to 160.
            Dim context As Workflow1_TypedDataContext18_ForReadOnly = New Workflow1_TypedDataContext18_ForReadOnly(locations, true)
            Return context.ValueType___Expr158Get
        ElseIf (expressionId = 159) Then 
            Dim context As Workflow1_TypedDataContext18_ForReadOnly = New Workflow1_TypedDataContext18_ForReadOnly(locations, true)
            Return context.ValueType___Expr159Get
        ElseIf (expressionId = 160) Then 
            Dim context As Workflow1_TypedDataContext18_ForReadOnly = New Workflow1_TypedDataContext18_ForReadOnly(locations, true)
            ' Number 160 ends context 18, and all three of its numbers return values.
            Return context.ValueType___Expr160Get
        ElseIf (expressionId = 161) Then 
            ' From 161 to 179 the numbers return to context 2, the same one used by
            ' 0 to 5 and most of 20 to 54.
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            ' Number 161 reads a value. From here to 179 only 162 and 166 return locations, and
            ' the other seventeen numbers return values.
            Return context.ValueType___Expr161Get
        ElseIf (expressionId = 162) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' This is a DateTime target in context 2, alongside the one at 3.
            Return context.GetLocation(Of System.DateTime)(AddressOf context.ValueType___Expr162Get, AddressOf context.ValueType___Expr162Set)
        ElseIf (expressionId = 163) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr163Get
        ElseIf (expressionId = 164) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr164Get
        ElseIf (expressionId = 165) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            ' Numbers 163 to 165 read values from context 2's read-only class. They fall between
            ' the DateTime location at 162 and the TimeSpan location at 166.
            Return context.ValueType___Expr165Get
        ElseIf (expressionId = 166) Then 
            Dim context As Workflow1_TypedDataContext2 = New Workflow1_TypedDataContext2(locations, true)
            ' This is the only assignable TimeSpan in context 2.
            Return context.GetLocation(Of System.TimeSpan)(AddressOf context.ValueType___Expr166Get, AddressOf context.ValueType___Expr166Set)
        ElseIf (expressionId = 167) Then 
            ' After 166, numbers 167 to 179 are all read-only context 2 branches, so the last
            ' thirteen numbers of the method return values only.
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr167Get
        ElseIf (expressionId = 168) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr168Get
        ElseIf (expressionId = 169) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr169Get
        ElseIf (expressionId = 170) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr170Get
        ElseIf (expressionId = 171) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr171Get
        ElseIf (expressionId = 172) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr172Get
        ElseIf (expressionId = 173) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr173Get
        ElseIf (expressionId = 174) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr174Get
        ElseIf (expressionId = 175) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr175Get
        ElseIf (expressionId = 176) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr176Get
        ElseIf (expressionId = 177) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr177Get
        ElseIf (expressionId = 178) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr178Get
        ElseIf (expressionId = 179) Then 
            Dim context As Workflow1_TypedDataContext2_ForReadOnly = New Workflow1_TypedDataContext2_ForReadOnly(locations, true)
            ' Number 179 is the highest number handled here, and it matches only after 179 failed
            ' comparisons. A call with 180 runs all 180 comparisons before reaching the Else
            ' branch.
            Return context.ValueType___Expr179Get
        Else
            ' Any number outside 0 to 179 yields Nothing instead of raising an error. A mismatch
            ' between the workflow's numbering and this method therefore shows up as a null value
            ' or location, not as an exception here.
            Return Nothing
        End If
    End Function
    
End Class
