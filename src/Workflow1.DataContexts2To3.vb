Imports Ixtelix.Data.Info
Imports Entity.DBShema
Imports System.Activities
Imports System.Activities.Expressions
Imports System.Activities.Statements
Imports Ixtelix.Data.Core
Imports System.Data.SqlClient

Partial Public Class Workflow1
    Inherits Global.System.Activities.Activity


    Partial Private Class Workflow1_TypedDataContext2_ForReadOnly
        Inherits Global.DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly

















        
        
        
        
        
        ''' <summary>
        ''' This tree and __Expr20Get must produce the same value.
        ''' </summary>
        Friend Function __Expr20GetTree() As Global.System.Linq.Expressions.Expression
            ' The constructor is looked up by a single String parameter. If that signature
            ' changes, GetConstructor returns Nothing and building the tree throws. get_Params is
            ' searched only among non-public instance members, so making Params public would also
            ' break the lookup.
            Dim expr = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Entity.DBShema.DBDefinitionFile))(Global.System.Linq.Expressions.Expression.[New](GetType(Entity.DBShema.DBDefinitionFile).GetConstructor(Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.Public Or Global.System.Reflection.BindingFlags.NonPublic, Nothing, New System.Type() {GetType(String)}, Nothing), New Global.System.Linq.Expressions.Expression() {Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me, GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly)), GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params", Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.NonPublic, Nothing, New Global.System.Type(-1) {}, Nothing)), GetType(Global.DBMigration.Parameters).GetMethod("get_DBShemaFilePath", New Global.System.Type(-1) {}))}), New Global.System.Linq.Expressions.ParameterExpression(-1) {})
            ' get_DBShemaFilePath is found through the GetMethod overload that takes only a name
            ' and a type list, and that overload searches public members only, so that getter must
            ' stay public. Constant(Me) places this very context object in the tree, so the tree
            ' reads Params from this instance. The finished lambda takes no parameters, and
            ' whatever RewriteExpressionTree makes of it is returned.
            Return RewriteExpressionTree(expr)
        End Function
        
        ''' <summary>
        ''' DebuggerHidden keeps the debugger from stopping inside this method. Each call constructs
        ''' a new DBDefinitionFile from the path held in Params.DBShemaFilePath at that moment, so
        ''' two calls give two separate objects and nothing is cached here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr20Get() As Global.Entity.DBShema.DBDefinitionFile
            Return New Entity.DBShema.DBDefinitionFile(Params.DBShemaFilePath)
        End Function
        
        ''' <summary>
        ''' Value-type variables are refreshed first. Calling __Expr20Get directly would use
        ''' whatever the fields last held.
        ''' </summary>
        Public Function ValueType___Expr20Get() As Global.Entity.DBShema.DBDefinitionFile
            GetValueTypeValues
            Return __Expr20Get
        End Function
        
        ''' <summary>
        ''' Assigning the lambda to an Expression(Of Func(...)) makes VB capture it as a tree
        ''' instead of a delegate, so this form and __Expr22Get have to be edited together to keep
        ''' the same meaning.
        ''' </summary>
        Friend Function __Expr22GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Entity.DBShema.DBVersion)) = Function() Dbdf.LastVersionWithAllTables
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr22Get() As Global.Entity.DBShema.DBVersion
            ' Dbdf must already hold a DBDefinitionFile when this runs, because reading
            ' LastVersionWithAllTables from Nothing throws a NullReferenceException.
            Return Dbdf.LastVersionWithAllTables
        End Function
        
        ''' <summary>
        ''' The refresh runs before the read, as in every ValueType wrapper here, even though Dbdf
        ''' is not among the slots copied at this level.
        ''' </summary>
        Public Function ValueType___Expr22Get() As Global.Entity.DBShema.DBVersion
            GetValueTypeValues
            Return __Expr22Get
        End Function
        
        Friend Function __Expr24GetTree() As Global.System.Linq.Expressions.Expression
            ' Builds OldDBVerNr > 0 by hand. Expression.GreaterThan needs both sides to have one
            ' type, and the constant is typed Integer, so a change to the type of OldDBVerNr makes
            ' this tree fail to build while __Expr24Get could still compile. get_OldDBVerNr is
            ' found with the public-only GetMethod overload.
            Dim expr = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Boolean))(Global.System.Linq.Expressions.Expression.GreaterThan(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me, GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly)), GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params", Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.NonPublic, Nothing, New Global.System.Type(-1) {}, Nothing)), GetType(Global.DBMigration.Parameters).GetMethod("get_OldDBVerNr", New Global.System.Type(-1) {})), Global.System.Linq.Expressions.Expression.Constant(0, GetType(Integer))), New Global.System.Linq.Expressions.ParameterExpression(-1) {})
            Return RewriteExpressionTree(expr)
        End Function
        
        ''' <summary>
        ''' Written as 0 &lt; OldDBVerNr, while the tree uses OldDBVerNr &gt; 0. Both give the same
        ''' Boolean for every Integer, for example True for 3 and False for 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr24Get() As Boolean
            ' Only a positive old version number leads to a lookup of the old version. A value of
            ' 0 or less skips the lookup.
            Return 0 < Params.OldDBVerNr
        End Function
        
        Public Function ValueType___Expr24Get() As Boolean
            GetValueTypeValues
            Return __Expr24Get
        End Function
        
        ''' <summary>
        ''' Builds Dbdf.Versions.ItemByNumber(Params.OldDBVerNr) by hand. Dbdf and Params are each
        ''' reached through their own Constant(Me) node, and both nodes point at this instance.
        ''' </summary>
        Friend Function __Expr25GetTree() As Global.System.Linq.Expressions.Expression
            ' get_Dbdf is searched only among non-public instance members, and ItemByNumber must
            ' take exactly one Integer, or the reflection lookup returns Nothing.
            Dim expr = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Entity.DBShema.DBVersion))(Global.System.Linq.Expressions.Expression.Call(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me, GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly)), GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly).GetMethod("get_Dbdf", Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.NonPublic, Nothing, New Global.System.Type(-1) {}, Nothing)), GetType(Global.Entity.DBShema.DBDefinitionFile).GetMethod("get_Versions", Global.System.Reflection.BindingFlags.Public Or Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.NonPublic, Nothing, New Global.System.Type(-1) {}, Nothing)), GetType(Global.Entity.DBShema.DBVersions).GetMethod("get_ItemByNumber", Global.System.Reflection.BindingFlags.Public Or Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.NonPublic, Nothing, New Global.System.Type() {GetType(Integer)}, Nothing), New Global.System.Linq.Expressions.Expression() {Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me, GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly)), GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params", Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.NonPublic, Nothing, New Global.System.Type(-1) {}, Nothing)), GetType(Global.DBMigration.Parameters).GetMethod("get_OldDBVerNr", New Global.System.Type(-1) {}))}), New Global.System.Linq.Expressions.ParameterExpression(-1) {})
            ' get_Versions and get_ItemByNumber are searched among public and non-public members,
            ' so those two may change visibility without breaking the lookup. get_Dbdf and
            ' get_Params, by contrast, must stay non-public.
            Return RewriteExpressionTree(expr)
        End Function
        
        ''' <summary>
        ''' Looks up a version by the number in Params.OldDBVerNr. __Expr24Get applies the
        ''' positive-number test to that same value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr25Get() As Global.Entity.DBShema.DBVersion
            ' Dbdf and its Versions must both be set, or the chain throws a NullReferenceException
            ' before ItemByNumber runs. What comes back for a number with no matching version is
            ' decided inside DBVersions.
            Return Dbdf.Versions.ItemByNumber(Params.OldDBVerNr)
        End Function
        
        Public Function ValueType___Expr25Get() As Global.Entity.DBShema.DBVersion
            GetValueTypeValues
            Return __Expr25Get
        End Function
        
        ''' <summary>
        ''' The lambda reads oldVersion through get_oldVersion, which is looked up among non-public
        ''' instance members only, so that property must stay non-public for the tree to build.
        ''' </summary>
        Friend Function __Expr27GetTree() As Global.System.Linq.Expressions.Expression
            ' The Convert to Object makes this a reference comparison with Nothing, matching the
            ' "IsNot Nothing" test in __Expr27Get.
            Dim expr = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Boolean))(Global.System.Linq.Expressions.Expression.NotEqual(Global.System.Linq.Expressions.Expression.Convert(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me, GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly)), GetType(Global.DBMigration.Workflow1.Workflow1_TypedDataContext2_ForReadOnly).GetMethod("get_oldVersion", Global.System.Reflection.BindingFlags.Instance Or Global.System.Reflection.BindingFlags.NonPublic, Nothing, New Global.System.Type(-1) {}, Nothing)), GetType(Object)), Global.System.Linq.Expressions.Expression.Constant(Nothing, GetType(Object))), New Global.System.Linq.Expressions.ParameterExpression(-1) {})
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr27Get() As Boolean
            ' Guards oldVersion.View in __Expr28Get, which would throw if oldVersion were Nothing.
            Return Not(oldVersion Is Nothing)
        End Function
        
        Public Function ValueType___Expr27Get() As Boolean
            GetValueTypeValues
            Return __Expr27Get
        End Function
        
        Friend Function __Expr28GetTree() As Global.System.Linq.Expressions.Expression
            ' The member access oldVersion.View is kept inside the tree itself, so the value is
            ' read when the tree is evaluated and not when it is built.
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Entity.DBShema.DBVersion)) = Function() oldVersion.View
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr28Get() As Global.Entity.DBShema.DBVersion
            ' Whatever oldVersion.View holds is passed on unchanged, including Nothing.
            Return oldVersion.View
        End Function
        
        Public Function ValueType___Expr28Get() As Global.Entity.DBShema.DBVersion
            GetValueTypeValues
            Return __Expr28Get
        End Function
        
        ''' <summary>
        ''' newVersion is returned by three separate trios, __Expr30, __Expr32 and __Expr43, whose
        ''' bodies are identical. A change to how newVersion is read has to be repeated in each of
        ''' them.
        ''' </summary>
        Friend Function __Expr30GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Entity.DBShema.DBVersion)) = Function() newVersion
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr30Get() As Global.Entity.DBShema.DBVersion
            Return newVersion
        End Function
        
        Public Function ValueType___Expr30Get() As Global.Entity.DBShema.DBVersion
            GetValueTypeValues
            Return __Expr30Get
        End Function
        
        Friend Function __Expr32GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Entity.DBShema.DBVersion)) = Function() newVersion
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr32Get() As Global.Entity.DBShema.DBVersion
            Return newVersion
        End Function
        
        Public Function ValueType___Expr32Get() As Global.Entity.DBShema.DBVersion
            GetValueTypeValues
            Return __Expr32Get
        End Function
        
        ''' <summary>
        ''' The tree and __Expr39Get both read CheckOnly through Params, so both throw a
        ''' NullReferenceException if Params is Nothing.
        ''' </summary>
        Friend Function __Expr39GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Boolean)) = Function() Params.CheckOnly
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr39Get() As Boolean
            Return Params.CheckOnly
        End Function
        
        Public Function ValueType___Expr39Get() As Boolean
            GetValueTypeValues
            Return __Expr39Get
        End Function
        
        ''' <summary>
        ''' The log path is read by twelve trios with identical bodies: __Expr40, 42, 52, 53, 164,
        ''' 168, 169, 171, 173, 175, 177 and 179. Each is separate, so a change to how the path is
        ''' obtained must be made in every one of them.
        ''' </summary>
        Friend Function __Expr40GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr40Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr40Get() As String
            GetValueTypeValues
            Return __Expr40Get
        End Function
        
        ''' <summary>
        ''' The tree names SqlScriptGenerator by its full Global.DBMigration path, so it does not
        ''' depend on this file's Imports. It reads the same shared member chain as __Expr41Get.
        ''' </summary>
        Friend Function __Expr41GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Global.DBMigration.SqlScriptGenerator.ShemaDiffList.InfoText
            Return RewriteExpressionTree(expr)
        End Function
        
        ''' <summary>
        ''' If ShemaDiffList is Nothing at call time, reading InfoText throws a
        ''' NullReferenceException. Otherwise the text is whatever the shared list holds at that
        ''' moment.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr41Get() As String
            ' Read from the shared SqlScriptGenerator state, not from a workflow variable, so
            ' GetValueTypeValues does not affect it.
            Return DBMigration.SqlScriptGenerator.ShemaDiffList.InfoText
        End Function
        
        Public Function ValueType___Expr41Get() As String
            GetValueTypeValues
            Return __Expr41Get
        End Function
        
        Friend Function __Expr42GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr42Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr42Get() As String
            GetValueTypeValues
            Return __Expr42Get
        End Function
        
        Friend Function __Expr43GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Entity.DBShema.DBVersion)) = Function() newVersion
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr43Get() As Global.Entity.DBShema.DBVersion
            Return newVersion
        End Function
        
        Public Function ValueType___Expr43Get() As Global.Entity.DBShema.DBVersion
            GetValueTypeValues
            Return __Expr43Get
        End Function
        
        ''' <summary>
        ''' oldVersion may be Nothing here. The tree and __Expr45Get return it as is, and
        ''' __Expr27Get tests this same property for that case.
        ''' </summary>
        Friend Function __Expr45GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Entity.DBShema.DBVersion)) = Function() oldVersion
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr45Get() As Global.Entity.DBShema.DBVersion
            Return oldVersion
        End Function
        
        Public Function ValueType___Expr45Get() As Global.Entity.DBShema.DBVersion
            GetValueTypeValues
            Return __Expr45Get
        End Function
        
        ''' <summary>
        ''' get_Params belongs to the level-1 context and is reached here through inheritance. Both
        ''' forms return the whole Parameters object unchanged rather than one of its members.
        ''' </summary>
        Friend Function __Expr46GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.DBMigration.Parameters)) = Function() Params
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr46Get() As Global.DBMigration.Parameters
            Return Params
        End Function
        
        Public Function ValueType___Expr46Get() As Global.DBMigration.Parameters
            GetValueTypeValues
            Return __Expr46Get
        End Function
        
        ''' <summary>
        ''' StrDup repeats only the first character of its string argument, so this yields a new
        ''' string of exactly 80 hyphens on each call.
        ''' </summary>
        Friend Function __Expr51GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() StrDup(80,"-")
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr51Get() As String
            ' An 80-character line of hyphens that separates blocks in the log.
            Return StrDup(80,"-")
        End Function
        
        Public Function ValueType___Expr51Get() As String
            GetValueTypeValues
            Return __Expr51Get
        End Function
        
        Friend Function __Expr52GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr52Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr52Get() As String
            GetValueTypeValues
            Return __Expr52Get
        End Function
        
        Friend Function __Expr53GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr53Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr53Get() As String
            GetValueTypeValues
            Return __Expr53Get
        End Function
        
        Friend Function __Expr54GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Boolean)) = Function() Params.CreateTables
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr54Get() As Boolean
            ' Returns CreateTables as is. The tree in __Expr54GetTree reads the same member, so
            ' both forms give the same value for a given Params.
            Return Params.CreateTables
        End Function
        
        Public Function ValueType___Expr54Get() As Boolean
            GetValueTypeValues
            Return __Expr54Get
        End Function
        
        ''' <summary>
        ''' The tree uses DateTime.Now while __Expr161Get uses Date.Now. In VB, Date is the same
        ''' type as System.DateTime, so both read the local clock.
        ''' </summary>
        Friend Function __Expr161GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Date)) = Function() DateTime.Now
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr161Get() As Date
            ' Every call reads the clock again, so two evaluations return different instants. A
            ' single moment needed more than once has to be kept in a variable rather than
            ' re-evaluated.
            Return Date.Now
        End Function
        
        Public Function ValueType___Expr161Get() As Date
            GetValueTypeValues
            Return __Expr161Get
        End Function
        
        Friend Function __Expr163GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() ("Ende: "& endDateTime.ToString("G"))
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr163Get() As String
            ' "G" is the culture's short date plus long time pattern, so the logged text differs
            ' between machines with different regional settings.
            Return ("Ende: "& endDateTime.ToString("G"))
        End Function
        
        ''' <summary>
        ''' endDateTime is a value-type copy. Without this refresh, the text would show whatever the
        ''' last refresh copied, or the default Date value (MinValue) if no refresh has run yet.
        ''' </summary>
        Public Function ValueType___Expr163Get() As String
            GetValueTypeValues
            Return __Expr163Get
        End Function
        
        Friend Function __Expr164GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr164Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr164Get() As String
            GetValueTypeValues
            Return __Expr164Get
        End Function
        
        Friend Function __Expr165GetTree() As Global.System.Linq.Expressions.Expression
            ' Subtracting two DateTime values gives a TimeSpan. Both operands are value-type
            ' copies filled by GetValueTypeValues, so they are only as current as the last
            ' refresh.
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of TimeSpan)) = Function() (endDateTime- startDateTime)
            Return RewriteExpressionTree(expr)
        End Function
        
        ''' <summary>
        ''' For example, startDateTime 10:00:00 and endDateTime 10:01:30.5 give 00:01:30.5000000. An
        ''' end earlier than the start gives a negative TimeSpan.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr165Get() As TimeSpan
            ' Both stamps come from Date.Now in local time, so any clock or daylight-saving change
            ' during the run is included in the difference.
            Return (endDateTime- startDateTime)
        End Function
        
        ''' <summary>
        ''' The refresh updates startDateTime and endDateTime together, so both sides of the
        ''' difference come from the same moment.
        ''' </summary>
        Public Function ValueType___Expr165Get() As TimeSpan
            GetValueTypeValues
            Return __Expr165Get
        End Function
        
        ''' <summary>
        ''' This is the same 80-hyphen separator as __Expr51 and __Expr178, kept as its own trio, so
        ''' a change to the separator must be made in all three.
        ''' </summary>
        Friend Function __Expr167GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() StrDup(80,"-")
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr167Get() As String
            Return StrDup(80,"-")
        End Function
        
        Public Function ValueType___Expr167Get() As String
            GetValueTypeValues
            Return __Expr167Get
        End Function
        
        Friend Function __Expr168GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr168Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr168Get() As String
            GetValueTypeValues
            Return __Expr168Get
        End Function
        
        Friend Function __Expr169GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr169Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr169Get() As String
            GetValueTypeValues
            Return __Expr169Get
        End Function
        
        Friend Function __Expr170GetTree() As Global.System.Linq.Expressions.Expression
            ' Integer.ToString with no format gives plain digits, using the culture's minus sign
            ' for negative values. For example, 7 gives "Anzahl geänderte Tabellen: 7".
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() ("Anzahl geänderte Tabellen: "& countChanges.ToString())
            Return RewriteExpressionTree(expr)
        End Function
        
        ''' <summary>
        ''' countChanges is only a copy. Called through ValueType___Expr170Get, the copy is
        ''' refreshed before the text is built.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr170Get() As String
            Return ("Anzahl geänderte Tabellen: "& countChanges.ToString)
        End Function
        
        Public Function ValueType___Expr170Get() As String
            GetValueTypeValues
            Return __Expr170Get
        End Function
        
        Friend Function __Expr171GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr171Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr171Get() As String
            GetValueTypeValues
            Return __Expr171Get
        End Function
        
        Friend Function __Expr172GetTree() As Global.System.Linq.Expressions.Expression
            ' countMissing is copied from slot 3 by GetValueTypeValues. Called directly,
            ' __Expr172Get uses whatever that copy last held, which is 0 before the first refresh.
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() ("Anzahl erstellte Tabellen: "& countMissing.ToString())
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr172Get() As String
            Return ("Anzahl erstellte Tabellen: "& countMissing.ToString)
        End Function
        
        Public Function ValueType___Expr172Get() As String
            GetValueTypeValues
            Return __Expr172Get
        End Function
        
        Friend Function __Expr173GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr173Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr173Get() As String
            GetValueTypeValues
            Return __Expr173Get
        End Function
        
        Friend Function __Expr174GetTree() As Global.System.Linq.Expressions.Expression
            ' countNoChanges comes from slot 5. For example, 12 gives "Anzahl Tabellen ohne
            ' Änderung: 12".
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() ("Anzahl Tabellen ohne Änderung: "& countNoChanges.ToString())
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr174Get() As String
            Return ("Anzahl Tabellen ohne Änderung: "& countNoChanges.ToString)
        End Function
        
        Public Function ValueType___Expr174Get() As String
            GetValueTypeValues
            Return __Expr174Get
        End Function
        
        Friend Function __Expr175GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr175Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr175Get() As String
            GetValueTypeValues
            Return __Expr175Get
        End Function
        
        Friend Function __Expr176GetTree() As Global.System.Linq.Expressions.Expression
            ' Math.Floor returns a Double, and "N0" prints it with no decimals. The grouping of
            ' the concatenations differs from __Expr176Get, but because every part is a String the
            ' text is the same.
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() (("Dauer: "& Math.Floor(duration.TotalMinutes).ToString("N0")& "min ")& duration.Seconds.ToString("N0")& "s ")& duration.Milliseconds.ToString("N0")& "ms"
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr176Get() As String
            ' Math.Floor keeps the whole minutes of TotalMinutes, while Seconds and Milliseconds
            ' are only the remainder parts. For example, 90 seconds give "Dauer: 1min 30s 0ms". From
            ' 1,000 minutes on, "N0" also inserts the culture's group separator.
            Return ((("Dauer: "& Math.Floor(duration.TotalMinutes).ToString("N0")& "min ")& duration.Seconds.ToString("N0")& "s ")& duration.Milliseconds.ToString("N0")& "ms")
        End Function
        
        ''' <summary>
        ''' Refreshing first means the minutes, seconds and milliseconds all come from one copy of
        ''' duration, taken at this call.
        ''' </summary>
        Public Function ValueType___Expr176Get() As String
            GetValueTypeValues
            Return __Expr176Get
        End Function
        
        Friend Function __Expr177GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr177Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr177Get() As String
            GetValueTypeValues
            Return __Expr177Get
        End Function
        
        Friend Function __Expr178GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() StrDup(80,"-")
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr178Get() As String
            Return StrDup(80,"-")
        End Function
        
        Public Function ValueType___Expr178Get() As String
            GetValueTypeValues
            Return __Expr178Get
        End Function
        
        Friend Function __Expr179GetTree() As Global.System.Linq.Expressions.Expression
            Dim expr As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Function() Params.LogFilePath
            Return RewriteExpressionTree(expr)
        End Function
        
        <Global.System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr179Get() As String
            Return Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr179Get() As String
            GetValueTypeValues
            Return __Expr179Get
        End Function
        
        ''' <summary>
        ''' Copies the current value-type variables into fields so that the Get methods see this
        ''' moment's values. These indices must match the ones checked in Validate, or a wrong slot
        ''' is read or the cast throws.
        ''' </summary>
        Protected Overrides Sub GetValueTypeValues()
            ' Each line unboxes the Object held in a slot. Slot numbers are relative to
            ' locationsOffset, so with an offset of 4, countMissing is read from location 7 and
            ' duration from location 14.
            Me.countMissing = CType(Me.GetVariableValue(3+locationsOffset),Global.System.Int32)
            Me.countChanges = CType(Me.GetVariableValue(4+locationsOffset),Global.System.Int32)
            Me.countNoChanges = CType(Me.GetVariableValue(5+locationsOffset),Global.System.Int32)
            ' CommandsCount is copied as well, from slot 7, so the copied fields match the slots
            ' that Validate checks.
            Me.CommandsCount = CType(Me.GetVariableValue(7+locationsOffset),Global.System.Int32)
            ' startDateTime and endDateTime are copied in the same call, so __Expr165Get sees both
            ' from one refresh.
            Me.startDateTime = CType(Me.GetVariableValue(8+locationsOffset),Global.System.DateTime)
            Me.endDateTime = CType(Me.GetVariableValue(9+locationsOffset),Global.System.DateTime)
            ' duration is read from its own slot rather than recomputed here, so it is only as
            ' current as the last assignment to that variable.
            Me.duration = CType(Me.GetVariableValue(10+locationsOffset),Global.System.TimeSpan)
            ' The base level's copy runs after this level's own slots.
            MyBase.GetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Checks that the variable list holds the eleven slots this context reads, matched by name
        ''' and by type, before its fields and getters are used. Any mismatch rejects this typed
        ''' context.
        ''' </summary>
        Public Shadows Shared Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference),ByVal validateLocationCount As Boolean,ByVal offset As Integer) As Boolean
            ' With fewer than 11 entries the offset computed below would be negative, so the check
            ' fails at once.
            If (validateLocationCount AndAlso (locationReferences.Count<11)) Then
                ' Returning False here stops before any Item access, so a list that is too short
                ' never reaches an indexer at this level.
                Return false
            End If
            If validateLocationCount Then
                ' This context's slots are the last 11 entries of the list. For example, 15
                ' references give offset 4, so "Dbdf" must sit at index 5 and "duration" at index
                ' 14.
                offset = (locationReferences.Count - 11)
            End If
            ' Set even when the offset comes from the caller. It is the number of slots this level
            ' spans, offset+0 through offset+10.
            expectedLocationsCount = 11
            ' Slot offset+0 is not checked here. The same offset is passed on to the base check.
            If ((locationReferences.Item((offset+1)).Name<>"Dbdf") OrElse (locationReferences.Item((offset+1)).Type<>GetType(Global.Entity.DBShema.DBDefinitionFile))) Then
                ' A name match with a different type also fails. Renaming or retyping Dbdf in the
                ' workflow therefore requires this check to change with it.
                Return false
            End If
            If ((locationReferences.Item((offset+2)).Name<>"newVersion") OrElse (locationReferences.Item((offset+2)).Type<>GetType(Global.Entity.DBShema.DBVersion))) Then
                Return false
            End If
            ' Slots 1, 2 and 6 hold reference types. All other slots hold value types, which
            ' GetValueTypeValues copies by these same indices.
            If ((locationReferences.Item((offset+6)).Name<>"oldVersion") OrElse (locationReferences.Item((offset+6)).Type<>GetType(Global.Entity.DBShema.DBVersion))) Then
                Return false
            End If
            ' The three counters must be exactly Int32. A Long or Short variable with the right
            ' name is rejected.
            If ((locationReferences.Item((offset+3)).Name<>"countMissing") OrElse (locationReferences.Item((offset+3)).Type<>GetType(Global.System.Int32))) Then
                Return false
            End If
            If ((locationReferences.Item((offset+4)).Name<>"countChanges") OrElse (locationReferences.Item((offset+4)).Type<>GetType(Global.System.Int32))) Then
                Return false
            End If
            If ((locationReferences.Item((offset+5)).Name<>"countNoChanges") OrElse (locationReferences.Item((offset+5)).Type<>GetType(Global.System.Int32))) Then
                Return false
            End If
            ' CommandsCount is checked like the other counters because GetValueTypeValues copies
            ' it from slot 7 with an Int32 conversion.
            If ((locationReferences.Item((offset+7)).Name<>"CommandsCount") OrElse (locationReferences.Item((offset+7)).Type<>GetType(Global.System.Int32))) Then
                Return false
            End If
            ' Both timestamps must be System.DateTime, the type VB also calls Date.
            If ((locationReferences.Item((offset+8)).Name<>"startDateTime") OrElse (locationReferences.Item((offset+8)).Type<>GetType(Global.System.DateTime))) Then
                Return false
            End If
            If ((locationReferences.Item((offset+9)).Name<>"endDateTime") OrElse (locationReferences.Item((offset+9)).Type<>GetType(Global.System.DateTime))) Then
                Return false
            End If
            ' duration must be a TimeSpan, because __Expr176Get reads its TotalMinutes, Seconds
            ' and Milliseconds.
            If ((locationReferences.Item((offset+10)).Name<>"duration") OrElse (locationReferences.Item((offset+10)).Type<>GetType(Global.System.TimeSpan))) Then
                Return false
            End If
            ' The base check gets False, so it does not recompute the offset from the list length
            ' and reads its slots relative to the offset found here.
            Return Workflow1_TypedDataContext1_ForReadOnly.Validate(locationReferences,false,offset)
        End Function
    End Class
    
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Partial Private Class Workflow1_TypedDataContext3
        Inherits Global.DBMigration.Workflow1.Workflow1_TypedDataContext2
        ''' <summary>
        ''' Holds this level's offset. Because it is Private, it is a separate field from any
        ''' locationsOffset declared in a base class.
        ''' </summary>
        Private locationsOffset As Integer


        ''' <summary>
        ''' Shared across all instances of this class, separate from the field of the same name in
        ''' the base class.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer


        ''' <summary>
        ''' Protected, so derived contexts can read and set it. As a Boolean field it starts as
        ''' False until assigned.
        ''' </summary>
        Protected cancel As Global.System.Boolean




        ''' <summary>
        ''' When computelocationsOffset is True, the offset is the number of locations beyond the
        ''' expected count, so this context's slots are taken from the end of the list.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference),ByVal activityContext As Global.System.Activities.ActivityContext,ByVal computelocationsOffset As Boolean)
            ' The base receives False, so only this level computes the offset.
            MyBase.New(locations,activityContext,false)
            ' When the flag is False, this constructor sets no offset at all, and the base
            ' constructor was also told not to compute one.
            If computelocationsOffset Then
                ' For example, 14 locations with an expected count of 11 give an offset of 3,
                ' which is passed to SetLocationsOffset. A list shorter than the expected count
                ' gives a negative value.
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub
        
        
        
    End Class
    
End Class
