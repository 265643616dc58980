Imports System.Activities
Imports System.Activities.Expressions
Imports System.Activities.Validation
Imports System.Activities.XamlIntegration
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports Entity.DBShema


Partial Public Class Workflow1
    Inherits System.Activities.Activity
    
    Partial Private Class Workflow1_TypedDataContext10_ForReadOnly
        Inherits Workflow1_TypedDataContext9_ForReadOnly
        
        ''' <summary>
        ''' Index shift added to the fixed slot number when Status is read. With two extra leading
        ''' locations, slot 15 resolves to location 17.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Validate sets this to 19, the number of locations this context expects. The offset can
        ''' then be derived from a location count as count minus 19.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Cached copy of the integer Status variable. GetValueTypeValues refreshes it from its
        ''' location, so it is current only after that call.
        ''' </summary>
        Protected Status As Integer
        
        <System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr95Get() As String
            Return Me.scriptText + Global.DBMigration.SqlScriptGenerator.TableExtensions.SqlUpdatePkAndUk(Me.NewTbl, Me.Params.DBInfo, Me.Params.DBInfo.DBAppType) + vbCrLf
        End Function
        
        ''' <summary>
        ''' Refreshes cached value-type variables such as Status before evaluating, so the direct
        ''' expression sees current values. Every ValueType___ wrapper in this file uses the same
        ''' two steps: refresh, then delegate.
        ''' </summary>
        Public Function ValueType___Expr95Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr95Get
        End Function
        
        ''' <summary>
        ''' Builds the same expression as __Expr97Get as a lambda tree and passes it through
        ''' RewriteExpressionTree, so the tree and the direct getter must be edited together.
        ''' Example: a scriptText of "A" yields "A" + "GO" + CRLF.
        ''' </summary>
        Friend Function __Expr97GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of String))
            returnExpr = (Function() Me.scriptText + "GO" + vbCrLf)
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr97Get() As String
            Return Me.scriptText + "GO" + vbCrLf
        End Function
        
        Public Function ValueType___Expr97Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr97Get
        End Function
        
        Protected Overrides Sub GetValueTypeValues()
            ' Slot 15 plus the offset holds Status, and the stored object is cast to Integer. The
            ' base call then refreshes the value-type fields of the lower levels, so one call
            ' reloads the whole chain.
            Me.Status = CType(Me.GetVariableValue(15 + Me.locationsOffset),Integer)
            MyBase.GetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Checks that the locations in scope match this context's layout. Slots 15 to 18 are
        ''' checked here by name and exact type, and the lower slots through the base Validate. A
        ''' mismatch returns False rather than throwing.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            ' Fewer than 19 locations cannot hold slots 0 to 18, so the check stops before any
            ' indexing could go out of range.
            If (validateLocationCount AndAlso (locationReferences.Count < 19)) Then
                Return false
            End If
            If validateLocationCount Then
                ' Extra leading locations become the offset. With 21 locations the offset is 2, so
                ' "tmpLog" is looked up at index 18. When validateLocationCount is False, the
                ' caller's offset is used as given.
                offset = (locationReferences.Count - 19)
            End If
            Workflow1_TypedDataContext10_ForReadOnly.expectedLocationsCount = 19
            ' The type comparison uses Is on the Type object. A derived or merely convertible type
            ' in this slot therefore fails the check.
            If ((locationReferences(offset+16).Name = "tmpLog") _
                        AndAlso (locationReferences(offset+16).Type Is GetType(String))) Then
            Else
                Return false
            End If
            If ((locationReferences(offset+17).Name = "NewTbl") _
                        AndAlso (locationReferences(offset+17).Type Is GetType(Table))) Then
            Else
                Return false
            End If
            If ((locationReferences(offset+18).Name = "OldTbl") _
                        AndAlso (locationReferences(offset+18).Type Is GetType(Table))) Then
            Else
                Return false
            End If
            ' Status at slot 15 is checked after the higher slots. The order does not change the
            ' result, because every check must pass.
            If ((locationReferences(offset+15).Name = "Status") _
                        AndAlso (locationReferences(offset+15).Type Is GetType(Integer))) Then
            Else
                Return false
            End If
            ' Passes False so the base level keeps the offset computed here instead of deriving
            ' one from its own expected count. This keeps every level aligned to the same shift.
            Return Workflow1_TypedDataContext9_ForReadOnly.Validate(locationReferences, false, offset)
        End Function
    End Class
    
    ''' <summary>
    ''' Writable data context for the scope that adds migScriptFile at slot 12 on top of the layout
    ''' checked by Workflow1_TypedDataContext8. Variables are read and written through
    ''' GetVariableValue and SetVariableValue at slot plus offset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0")>  _
    <System.ComponentModel.BrowsableAttribute(false)>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext11
        Inherits Workflow1_TypedDataContext8
        
        ''' <summary>
        ''' Shift applied to slot 12. SetLocationsOffset stores it per level and passes it down, so
        ''' the levels of the chain share the same value.
        ''' </summary>
        Private locationsOffset As Integer
        
        ''' <summary>
        ''' Validate sets this to 13. The offset-computing constructors read it to turn a location
        ''' count into locationsOffset, so Validate has to have run before them.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Base constructors are called with False so that only this level computes the offset.
        ''' Example: with 15 locations the offset is 15 - 13 = 2. A base level computing it from a
        ''' different expected count would produce a different, misaligned shift.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext11.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Same offset handling as the constructor above, but over runtime Location objects instead
        ''' of references.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext11.expectedLocationsCount))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes the references straight to the base and does not set locationsOffset here, so
        ''' slot 12 is read at its unshifted index.
        ''' </summary>
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Slot 12 plus the offset holds the StreamWriter variable. The getter casts the stored
        ''' object, and the setter writes back to the same location.
        ''' </summary>
        Protected Property migScriptFile() As Global.System.IO.StreamWriter
            Get
                Return CType(Me.GetVariableValue(12 + Me.locationsOffset),Global.System.IO.StreamWriter)
            End Get
            Set
                Me.SetVariableValue(12 + Me.locationsOffset, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Forwards the arguments unchanged to the framework's
        ''' CompiledDataContext.GetCompiledDataContextCache and adds no caching of its own.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Stores the shift in this level's private field, then forwards it so the ancestors'
        ''' private copies hold the same value. Without the base call, lower slots would be read at
        ''' unshifted indices.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Requires 13 locations. Only slot 12 is checked here, for the name "migScriptFile" and
        ''' the exact type StreamWriter. The rest goes to Workflow1_TypedDataContext8.Validate with
        ''' the same offset. Example: 14 locations give offset 1, so index 13 is checked.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 13)) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 13)
            End If
            Workflow1_TypedDataContext11.expectedLocationsCount = 13
            If ((locationReferences(offset+12).Name = "migScriptFile") _
                        AndAlso (locationReferences(offset+12).Type Is GetType(Global.System.IO.StreamWriter))) Then
            Else
                Return false
            End If
            Return Workflow1_TypedDataContext8.Validate(locationReferences, false, offset)
        End Function
    End Class
    
    ''' <summary>
    ''' Read-only twin of Workflow1_TypedDataContext11 with the same slot layout. It exposes
    ''' migScriptFile without a setter and holds the expression getters that compute values from the
    ''' workflow variables and Params.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0")>  _
    <System.ComponentModel.BrowsableAttribute(false)>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext11_ForReadOnly
        Inherits Workflow1_TypedDataContext8_ForReadOnly
        
        Private locationsOffset As Integer
        
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Computes the offset only at this level, from the location count minus 13 once Validate
        ''' has set expectedLocationsCount. The base constructor receives False.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext11_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext11_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Only reads slot 12 plus the offset. Assigning the writer goes through the writable
        ''' context.
        ''' </summary>
        Protected ReadOnly Property migScriptFile() As Global.System.IO.StreamWriter
            Get
                Return CType(Me.GetVariableValue(12 + Me.locationsOffset),Global.System.IO.StreamWriter)
            End Get
        End Property
        
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Builds the tree node by node. It starts with a constant for this context, then reads
        ''' Params through its non-public getter found on Workflow1_TypedDataContext1_ForReadOnly.
        ''' Finally it calls a StreamWriter constructor taking a path, an append flag and an
        ''' encoding.
        ''' </summary>
        Friend Function __Expr103GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Global.System.IO.StreamWriter))
            Dim paramsProperty As Global.System.Linq.Expressions.Expression
            ' The getter is looked up with NonPublic and Instance flags. If Params is renamed or
            ' its getter becomes public, GetMethod finds nothing and building the property node
            ' fails.
            paramsProperty = Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(Workflow1_TypedDataContext11_ForReadOnly)),GetType(Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params",(BindingFlags.NonPublic Or BindingFlags.Instance),Nothing,New Type() {},Nothing))
            ' The arguments are SqlScriptFilePath, False for append, and Encoding.UTF8. The lambda
            ' takes no parameters, hence the empty ParameterExpression array.
            returnExpr = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Global.System.IO.StreamWriter))(Global.System.Linq.Expressions.Expression.[New](GetType(Global.System.IO.StreamWriter).GetConstructor(New Type() {GetType(String), GetType(Boolean), GetType(Global.System.Text.Encoding)}),New Global.System.Linq.Expressions.Expression() {Global.System.Linq.Expressions.Expression.[Property](paramsProperty,GetType(Parameters).GetMethod("get_SqlScriptFilePath",New Type() {})),Global.System.Linq.Expressions.Expression.Constant(false,GetType(Boolean)),Global.System.Linq.Expressions.Expression.[Property](Nothing,GetType(Global.System.Text.Encoding).GetMethod("get_UTF8",New Type() {}))}),New Global.System.Linq.Expressions.ParameterExpression(-1) {})
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr103Get() As Global.System.IO.StreamWriter
            ' Append is False, so an existing file at SqlScriptFilePath is overwritten rather than
            ' extended. The text is written as UTF-8.
            Return New System.IO.StreamWriter(Me.Params.SqlScriptFilePath, false, System.Text.Encoding.UTF8)
        End Function
        
        Public Function ValueType___Expr103Get() As Global.System.IO.StreamWriter
            Me.GetValueTypeValues
            Return Me.__Expr103Get
        End Function
        
        ''' <summary>
        ''' __Expr104 and __Expr118 both return Params.LogFilePath through identical tree and getter
        ''' pairs. Changing where the log path comes from means changing both.
        ''' </summary>
        Friend Function __Expr104GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of String))
            returnExpr = (Function() Me.Params.LogFilePath)
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr104Get() As String
            Return Me.Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr104Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr104Get
        End Function
        
        ''' <summary>
        ''' Returns the accumulated script text unchanged. The tree and the getter read the same
        ''' variable.
        ''' </summary>
        Friend Function __Expr111GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of String))
            returnExpr = (Function() Me.scriptText)
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr111Get() As String
            Return Me.scriptText
        End Function
        
        Public Function ValueType___Expr111Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr111Get
        End Function
        
        ''' <summary>
        ''' Returns the StreamWriter from migScriptFile typed as TextWriter. The upcast creates no
        ''' new writer, so writes reach the same file.
        ''' </summary>
        Friend Function __Expr112GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Global.System.IO.TextWriter))
            returnExpr = (Function() CType(Me.migScriptFile,Global.System.IO.TextWriter))
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr112Get() As Global.System.IO.TextWriter
            Return Me.migScriptFile
        End Function
        
        Public Function ValueType___Expr112Get() As Global.System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr112Get
        End Function
        
        Friend Function __Expr113GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Boolean))
            returnExpr = (Function() Me.Params.NoRelations)
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr113Get() As Boolean
            Return Me.Params.NoRelations
        End Function
        
        Public Function ValueType___Expr113Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr113Get
        End Function
        
        ''' <summary>
        ''' True only when no script is being created, relation data fixing is on, and relation
        ''' checking is not disabled. Example: CreateScript False, FixRelationData True and
        ''' RelNoCheck False give True; setting RelNoCheck to True gives False.
        ''' </summary>
        Friend Function __Expr114GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Boolean))
            ' AndAlso short-circuits, so when CreateScript is True neither FixRelationData nor
            ' RelNoCheck is read.
            returnExpr = (Function() ((Not (Me.Params.CreateScript) AndAlso Me.Params.FixRelationData) _
                            AndAlso Not (Me.Params.RelNoCheck)))
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr114Get() As Boolean
            Return ((Not (Me.Params.CreateScript) AndAlso Me.Params.FixRelationData) _
                        AndAlso Not (Me.Params.RelNoCheck))
        End Function
        
        Public Function ValueType___Expr114Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr114Get
        End Function
        
        ''' <summary>
        ''' Builds a tree for the static call SqlCreateRelations(Dbdf.Relations,
        ''' Params.DBInfo.DBAppType, Params.RelNoCheck) from three separately built argument nodes.
        ''' The argument order must match the parameter types passed to GetMethod.
        ''' </summary>
        Friend Function __Expr115GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of String))
            Dim relations As Global.System.Linq.Expressions.Expression
            Dim dbAppType As Global.System.Linq.Expressions.Expression
            Dim relNoCheck As Global.System.Linq.Expressions.Expression
            Dim createRelationsCall As Global.System.Linq.Expressions.Expression
            ' Dbdf is read through a non-public getter declared on
            ' Workflow1_TypedDataContext2_ForReadOnly. Its Relations property is then read with
            ' public or non-public binding.
            relations = Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(Workflow1_TypedDataContext11_ForReadOnly)),GetType(Workflow1_TypedDataContext2_ForReadOnly).GetMethod("get_Dbdf",(BindingFlags.NonPublic Or BindingFlags.Instance),Nothing,New Type() {},Nothing)),GetType(DBDefinitionFile).GetMethod("get_Relations",(BindingFlags.Public _
                            Or (BindingFlags.NonPublic Or BindingFlags.Instance)),Nothing,New Type() {},Nothing))
            ' Three property steps: Params, then DBInfo on Parameters, then DBAppType looked up on
            ' DBInfoBase.
            dbAppType = Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(Workflow1_TypedDataContext11_ForReadOnly)),GetType(Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params",(BindingFlags.NonPublic Or BindingFlags.Instance),Nothing,New Type() {},Nothing)),GetType(Parameters).GetMethod("get_DBInfo",New Type() {})),GetType(Global.Ixtelix.Data.Info.DBInfoBase).GetMethod("get_DBAppType",(BindingFlags.Public _
                            Or (BindingFlags.NonPublic Or BindingFlags.Instance)),Nothing,New Type() {},Nothing))
            ' RelNoCheck is read from the same Params property that supplies DBInfo.
            relNoCheck = Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(Workflow1_TypedDataContext11_ForReadOnly)),GetType(Workflow1_TypedDataContext1_ForReadOnly).GetMethod("get_Params",(BindingFlags.NonPublic Or BindingFlags.Instance),Nothing,New Type() {},Nothing)),GetType(Parameters).GetMethod("get_RelNoCheck",New Type() {}))
            ' Selects the overload by the exact parameter types Relations, DBAppType and Boolean.
            ' Without a match, GetMethod returns Nothing and Expression.Call cannot build the
            ' node.
            createRelationsCall = Global.System.Linq.Expressions.Expression.Call(Nothing,GetType(SqlScriptGenerator.RelationExtensions).GetMethod("SqlCreateRelations",(BindingFlags.Public _
                            Or (BindingFlags.NonPublic Or BindingFlags.[Static])),Nothing,New Type() {GetType(Global.Entity.DBShema.Relations), GetType(Global.Ixtelix.Data.Info.DBAppType), GetType(Boolean)},Nothing),New Global.System.Linq.Expressions.Expression() {relations, dbAppType, relNoCheck})
            ' Wraps the call in a parameterless Func(Of String) before rewriting.
            returnExpr = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of String))(createRelationsCall,New Global.System.Linq.Expressions.ParameterExpression(-1) {})
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr115Get() As String
            ' Direct form of the tree built in __Expr115GetTree. Both must make the same call with
            ' the same three arguments.
            Return Global.DBMigration.SqlScriptGenerator.RelationExtensions.SqlCreateRelations(Me.Dbdf.Relations, Me.Params.DBInfo.DBAppType, Me.Params.RelNoCheck)
        End Function
        
        Public Function ValueType___Expr115Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr115Get
        End Function
        
        Friend Function __Expr116GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Global.System.IO.TextWriter))
            returnExpr = (Function() CType(Me.migScriptFile,Global.System.IO.TextWriter))
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr116Get() As Global.System.IO.TextWriter
            Return Me.migScriptFile
        End Function
        
        Public Function ValueType___Expr116Get() As Global.System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr116Get
        End Function
        
        ''' <summary>
        ''' Unlike __Expr112 and __Expr116, this returns the writer with its StreamWriter type
        ''' rather than as TextWriter.
        ''' </summary>
        Friend Function __Expr117GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Global.System.IO.StreamWriter))
            returnExpr = (Function() Me.migScriptFile)
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr117Get() As Global.System.IO.StreamWriter
            Return Me.migScriptFile
        End Function
        
        Public Function ValueType___Expr117Get() As Global.System.IO.StreamWriter
            Me.GetValueTypeValues
            Return Me.__Expr117Get
        End Function
        
        Friend Function __Expr118GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of String))
            returnExpr = (Function() Me.Params.LogFilePath)
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr118Get() As String
            Return Me.Params.LogFilePath
        End Function
        
        Public Function ValueType___Expr118Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr118Get
        End Function
        
        ''' <summary>
        ''' Same layout check as Workflow1_TypedDataContext11.Validate, but the lower slots go to
        ''' Workflow1_TypedDataContext8_ForReadOnly.Validate instead of the writable chain.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 13)) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 13)
            End If
            Workflow1_TypedDataContext11_ForReadOnly.expectedLocationsCount = 13
            If ((locationReferences(offset+12).Name = "migScriptFile") _
                        AndAlso (locationReferences(offset+12).Type Is GetType(Global.System.IO.StreamWriter))) Then
            Else
                Return false
            End If
            Return Workflow1_TypedDataContext8_ForReadOnly.Validate(locationReferences, false, offset)
        End Function
    End Class
    
    ''' <summary>
    ''' Writable context for the scope that adds tmpText at slot 13 on top of the migScriptFile
    ''' layout of Workflow1_TypedDataContext11.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0")>  _
    <System.ComponentModel.BrowsableAttribute(false)>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext12
        Inherits Workflow1_TypedDataContext11
        
        Private locationsOffset As Integer
        
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Example: with 16 locations the offset is 16 - 14 = 2. It is passed down, so
        ''' migScriptFile is read at location 14 and tmpText at location 15.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext12.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext12.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' String variable at slot 13 plus the offset, readable and writable. Slot 12 stays with
        ''' the inherited migScriptFile.
        ''' </summary>
        Protected Property tmpText() As String
            Get
                Return CType(Me.GetVariableValue(13 + Me.locationsOffset),String)
            End Get
            Set
                Me.SetVariableValue(13 + Me.locationsOffset, value)
            End Set
        End Property
        
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Both the tree and the getter read tmpText, so this expression can be used as a readable
        ''' and assignable location.
        ''' </summary>
        Friend Function __Expr106GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of String))
            returnExpr = (Function() Me.tmpText)
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr106Get() As String
            Return Me.tmpText
        End Function
        
        ''' <summary>
        ''' Assigns directly without touching the cached value-type fields. ValueType___Expr106Set
        ''' wraps it with the refresh and write-back steps.
        ''' </summary>
        <System.Diagnostics.DebuggerHidden()>  _
        Public Sub __Expr106Set(ByVal value As String)
            Me.tmpText = value
        End Sub
        
        Public Function ValueType___Expr106Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr106Get
        End Function
        
        ''' <summary>
        ''' Reloads the cached value-type fields, assigns tmpText, then calls SetValueTypeValues so
        ''' the cached fields are written back after the assignment.
        ''' </summary>
        Public Sub ValueType___Expr106Set(ByVal value As String)
            Me.GetValueTypeValues
            Me.__Expr106Set(value)
            Me.SetValueTypeValues
        End Sub
        
        ''' <summary>
        ''' Needs 14 locations and checks "tmpText" as String at slot 13. The writable
        ''' Workflow1_TypedDataContext11.Validate then checks slot 12 and below with the same
        ''' offset. Example: exactly 14 locations give offset 0 and index 13.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 14)) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 14)
            End If
            Workflow1_TypedDataContext12.expectedLocationsCount = 14
            If ((locationReferences(offset+13).Name = "tmpText") _
                        AndAlso (locationReferences(offset+13).Type Is GetType(String))) Then
            Else
                Return false
            End If
            Return Workflow1_TypedDataContext11.Validate(locationReferences, false, offset)
        End Function
    End Class
    
    ''' <summary>
    ''' Read-only counterpart for the tmpText scope. Besides reading tmpText, it builds the
    ''' drop-relations SQL and tests whether tmpText has content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0")>  _
    <System.ComponentModel.BrowsableAttribute(false)>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class Workflow1_TypedDataContext12_ForReadOnly
        Inherits Workflow1_TypedDataContext11_ForReadOnly
        
        Private locationsOffset As Integer
        
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Like the writable level, only this constructor computes the offset, here as the location
        ''' count minus 14.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext12_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext12_ForReadOnly.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' Read-only view of slot 13 plus the offset.
        ''' </summary>
        Protected ReadOnly Property tmpText() As String
            Get
                Return CType(Me.GetVariableValue(13 + Me.locationsOffset),String)
            End Get
        End Property
        
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
        
        ''' <summary>
        ''' Produces the statements that drop the relations in Dbdf for the database described by
        ''' Params.DBInfo. The tree and __Expr105Get must stay identical.
        ''' </summary>
        Friend Function __Expr105GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of String))
            returnExpr = (Function() Global.DBMigration.SqlScriptGenerator.DatabaseExtensions.SqlDropRelations(Me.Dbdf.Relations, Me.Params.DBInfo))
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr105Get() As String
            Return Global.DBMigration.SqlScriptGenerator.DatabaseExtensions.SqlDropRelations(Me.Dbdf.Relations, Me.Params.DBInfo)
        End Function
        
        Public Function ValueType___Expr105Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr105Get
        End Function
        
        Friend Function __Expr107GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Boolean))
            ' True only when tmpText holds at least one non-whitespace character. Nothing, an
            ' empty string or a string of spaces all give False.
            returnExpr = (Function() Not (String.IsNullOrWhiteSpace(Me.tmpText)))
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr107Get() As Boolean
            Return Not (String.IsNullOrWhiteSpace(Me.tmpText))
        End Function
        
        Public Function ValueType___Expr107Get() As Boolean
            Me.GetValueTypeValues
            Return Me.__Expr107Get
        End Function
        
        Friend Function __Expr108GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of String))
            returnExpr = (Function() Me.tmpText)
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr108Get() As String
            Return Me.tmpText
        End Function
        
        Public Function ValueType___Expr108Get() As String
            Me.GetValueTypeValues
            Return Me.__Expr108Get
        End Function
        
        ''' <summary>
        ''' __Expr109 and __Expr110 both return migScriptFile upcast to TextWriter, the same object
        ''' in each case.
        ''' </summary>
        Friend Function __Expr109GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Global.System.IO.TextWriter))
            returnExpr = (Function() CType(Me.migScriptFile,Global.System.IO.TextWriter))
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr109Get() As Global.System.IO.TextWriter
            Return Me.migScriptFile
        End Function
        
        Public Function ValueType___Expr109Get() As Global.System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr109Get
        End Function
        
        Friend Function __Expr110GetTree() As System.Linq.Expressions.Expression
            Dim returnExpr As Expression(Of Global.System.Func(Of Global.System.IO.TextWriter))
            returnExpr = (Function() CType(Me.migScriptFile,Global.System.IO.TextWriter))
            Return RewriteExpressionTree(returnExpr)
        End Function
        
        <System.Diagnostics.DebuggerHidden()>  _
        Public Function __Expr110Get() As Global.System.IO.TextWriter
            Return Me.migScriptFile
        End Function
        
        Public Function ValueType___Expr110Get() As Global.System.IO.TextWriter
            Me.GetValueTypeValues
            Return Me.__Expr110Get
        End Function
        
        ''' <summary>
        ''' Mirrors the writable Validate for tmpText but chains to the read-only
        ''' Workflow1_TypedDataContext11_ForReadOnly.Validate.
        ''' </summary>
        Public Shared Shadows Function Validate(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal validateLocationCount As Boolean, ByVal offset As Integer) As Boolean
            If (validateLocationCount AndAlso (locationReferences.Count < 14)) Then
                Return false
            End If
            If validateLocationCount Then
                offset = (locationReferences.Count - 14)
            End If
            Workflow1_TypedDataContext12_ForReadOnly.expectedLocationsCount = 14
            If ((locationReferences(offset+13).Name = "tmpText") _
                        AndAlso (locationReferences(offset+13).Type Is GetType(String))) Then
            Else
                Return false
            End If
            Return Workflow1_TypedDataContext11_ForReadOnly.Validate(locationReferences, false, offset)
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0")>  _
    <System.ComponentModel.BrowsableAttribute(false)>  _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Partial Private Class Workflow1_TypedDataContext13
        Inherits Workflow1_TypedDataContext8
        
        ''' <summary>
        ''' Shift for slot 12 at this level. This scope uses slot 12 for Argument, so the class
        ''' derives from Workflow1_TypedDataContext8 beside Workflow1_TypedDataContext11 rather than
        ''' extending it.
        ''' </summary>
        Private locationsOffset As Integer
        
        Private Shared expectedLocationsCount As Integer
        
        ''' <summary>
        ''' Only this level computes the offset, as the location count minus expectedLocationsCount.
        ''' The base constructor receives False.
        ''' </summary>
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByVal activityContext As Global.System.Activities.ActivityContext, ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext13.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), ByVal computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If computelocationsOffset Then
                Me.SetLocationsOffset((locations.Count - Workflow1_TypedDataContext13.expectedLocationsCount))
            End If
        End Sub
        
        Public Sub New(ByVal locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub
        
        ''' <summary>
        ''' String variable at slot 12 plus the offset. It is the same slot number that holds
        ''' migScriptFile in the sibling context.
        ''' </summary>
        Protected Property Argument() As String
            Get
                Return CType(Me.GetVariableValue(12 + Me.locationsOffset),String)
            End Get
            Set
                Me.SetVariableValue(12 + Me.locationsOffset, value)
            End Set
        End Property
        
        Friend Shared Function GetCompiledDataContextCacheHelper(ByVal dataContextActivities As Object, ByVal activityContext As Global.System.Activities.ActivityContext, ByVal compiledRoot As Global.System.Activities.Activity, ByVal forImplementation As Boolean, ByVal compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function
        
        ''' <summary>
        ''' Keeps this level's copy and forwards the value, so Workflow1_TypedDataContext8 and its
        ''' bases read with the same shift.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(ByVal locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub
    End Class
End Class
