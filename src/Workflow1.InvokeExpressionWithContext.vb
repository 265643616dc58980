Imports System.Activities
Imports System.Activities.XamlIntegration
Partial Public Class Workflow1
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot

    ''' <summary>
    ''' Maps a numeric expression id to the typed context that holds its compiled body. The result
    ''' is either the expression's current value or a Location the caller can read and write. Ids 0
    ''' to 179 each have their own case, and no two cases share a getter, so the id alone picks the
    ''' expression. Read-only expressions come back as a plain value (an Object that may be a boxed
    ''' Boolean, Int32 or DateTime). Writable expressions come back as a Location built around a
    ''' getter and setter pair. Any other id falls through to Nothing, with no exception.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
     System.ComponentModel.Browsable(False), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Function InvokeExpression(ByVal expressionId As Integer, _
                                ByVal locations As IList(Of LocationReference), _
                                ByVal activityContext As ActivityContext) As Object Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        ' The root has to be set before anything else runs, because the next step and every case
        ' below pass Me.rootActivity on. When nothing has set it, this activity acts as its own
        ' root.
        If (Me.rootActivity Is Nothing) Then
            ' Me.rootActivity is passed to every cache lookup and to every GetLocation call below,
            ' so it has to be non-Nothing before any case runs. This method never sets it back to
            ' Nothing. After this assignment the branch is skipped on every later call on the same
            ' instance, and the activity goes on acting as its own root.
            Me.rootActivity = Me
        End If

        ' The data-context activity list is resolved once and kept in a field, so later calls skip
        ' the lookup. It is built from rootActivity and forImplementation, which is why it must
        ' come after the root check above. If rootActivity changes after this point, this cached
        ' list is not refreshed by this method.
        If (Me.dataContextActivities Is Nothing) Then
            ' Workflow1_TypedDataContext0_ForReadOnly is used here only for this lookup. No case
            ' below stores an instance of it in the cache array. The list built here is passed
            ' unchanged as the first argument of all 180 cache-helper calls. A Nothing value in
            ' the field is the only thing that triggers the lookup again.
            Me.dataContextActivities = Workflow1_TypedDataContext0_ForReadOnly.GetDataContextActivitiesHelper(Me.rootActivity, Me.forImplementation)
        End If

        ' Each case follows the same three steps: fetch the cache array, fill this context's slot
        ' if it is empty, then call the numbered getter (or wrap getter and setter) on that slot.
        ' Every case passes the same 25. Every slot index used here lies between 0 and 24.
        Select Case expressionId
            ' Trace for id 0 when slot 0 is still empty: a read-only context 2 object is built
            ' from this call's locations and activityContext, ValueType___Expr0Get runs on it, and
            ' its result goes back to the caller typed as Object.
            Case 0
                ' The cache array comes from the static helper on the context class that owns the
                ' expression. The arguments are the same in every case except for the class it is
                ' called on.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' The slot is filled only when it is empty. After that, the same context object
                ' serves every later expression mapped to slot 0 in this cache, and the locations
                ' passed on such later calls are not used to build a new one.
                If (compiledDataContexts(0) Is Nothing) Then
                    ' Slot 0 belongs only to Workflow1_TypedDataContext2_ForReadOnly. Every case
                    ' that reads slot 0 casts it to that class. If another class were ever stored
                    ' here, the DirectCast on the next use would throw InvalidCastException.
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                ' Read-only expressions return their value directly and have no setter. The suffix
                ' in the getter name equals the case id, for example ValueType___Expr0Get for id
                ' 0.
                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr0Get()
            ' If id 0 or any other slot 0 id already ran against this cache, the If below is
            ' skipped. Id 1 then calls ValueType___Expr1Get on that existing object, and the
            ' locations passed now are ignored.
            Case 1
                ' Cases 0 to 2 share the same context object in slot 0. Only the getter differs.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' The test only asks whether the slot is Nothing. Any object already there counts
                ' as filled, whichever call and whichever locations created it.
                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr1Get()
            ' Id 2 ends the opening run of read-only ids. The next id, 3, switches to the writable
            ' context 2 class and to slot 1, even though both ids belong to context 2.
            Case 2
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr2Get()
            ' Id 3 is the first writable id. Neither of its accessors is called directly in this
            ' case. Both are handed to GetLocation as delegates, and the caller reads or writes
            ' the DateTime through the result later.
            Case 3
                ' This is the writable counterpart for the same numbered context. It uses a
                ' different class and therefore a separate slot (1), so read-only and writable
                ' expressions of one scope never share a context object.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 1 holds only Workflow1_TypedDataContext2. Cases 3, 21, 23, 26, 29, 31, 33,
                ' 44, 47, 48, 162 and 166 all expect that type here.
                If (compiledDataContexts(1) Is Nothing) Then
                    ' Both context 2 classes are built with the same three arguments, including
                    ' the literal true. Only the class and the slot they land in differ: 0 for the
                    ' read-only form, 1 for this one.
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                ' The context is kept in a typed local so that the AddressOf delegates on the next
                ' line bind to this cached instance. Reads and writes through the returned
                ' Location then act on the same object held in slot 1.
                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                ' Writable expressions return a Location instead of a value, built from a getter
                ' and setter pair. The type argument must match the type the getter returns and
                ' the setter accepts, here DateTime. The id, root and context are passed along
                ' together with the two delegates.
                Return typedDataContext.GetLocation(Of Global.System.DateTime)(AddressOf typedDataContext.ValueType___Expr3Get, AddressOf typedDataContext.ValueType___Expr3Set, expressionId, Me.rootActivity, activityContext)
            ' Id 4 returns to slot 0 after the writable id 3. Filling slot 1 does not fill slot 0,
            ' so on a cache where only id 3 has run, this case still creates the read-only object.
            Case 4
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr4Get()
            ' Id 5 ends the first slot 0 run. Ids 6 to 19 use context 3 in slots 2 and 3, and slot
            ' 0 is read again only from id 20 on.
            Case 5
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr5Get()
            ' Trace for id 6: the cache array is requested through the context 3 read-only class,
            ' slot 2 is tested and filled if empty, and ValueType___Expr6Get supplies the value
            ' this case returns.
            Case 6
                ' Expressions 6 to 19 (except 9 and 16) read through the
                ' Workflow1_TypedDataContext3_ForReadOnly context.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 2 holds only Workflow1_TypedDataContext3_ForReadOnly. Slot numbers follow
                ' order of first use in this method, not the number in the class name.
                If (compiledDataContexts(2) Is Nothing) Then
                    ' The object built here stays in slot 2. On later calls against the same
                    ' cache, ids 7 to 19 (except 9 and 16) use it without rebuilding, so the
                    ' locations of this first call are the ones it was built from.
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr6Get()
            ' Id 7 differs from id 6 only in the getter it calls. The helper class, the slot
            ' index, the constructor arguments and the cast are the same.
            Case 7
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr7Get()
            ' Id 8 is the last read-only context 3 id before the writable id 9. It returns the
            ' result of ValueType___Expr8Get on the slot 2 object.
            Case 8
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr8Get()
            ' Slots 2 and 3 fill independently. Calling id 9 first leaves slot 2 empty, so the
            ' next read-only context 3 id to run, for example 10, still constructs its own object.
            Case 9
                ' This is the writable form of context 3, kept apart from its read-only form in
                ' slot 2.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 3 holds only Workflow1_TypedDataContext3. Expressions 9 and 16 use it.
                If (compiledDataContexts(3) Is Nothing) Then
                    compiledDataContexts(3) = New Workflow1_TypedDataContext3(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext3 = DirectCast(compiledDataContexts(3), Workflow1_TypedDataContext3)
                ' This Location is typed Boolean, so the setter it wraps accepts only a Boolean
                ' value.
                Return typedDataContext.GetLocation(Of Global.System.Boolean)(AddressOf typedDataContext.ValueType___Expr9Get, AddressOf typedDataContext.ValueType___Expr9Set, expressionId, Me.rootActivity, activityContext)
            ' Id 10 resumes slot 2 reads after the Boolean Location of id 9. It returns a plain
            ' value, not a Location, even though its neighbour 9 returns a Location.
            Case 10
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr10Get()
            ' Id 11 casts slot 2 to the read-only context 3 class. If slot 2 held an object of
            ' another class, this DirectCast would throw InvalidCastException before the getter
            ' could run.
            Case 11
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr11Get()
            ' Id 12, like every read-only case, calls its getter with no arguments. This call's
            ' locations reach the context only when slot 2 is still empty and the object is built
            ' now.
            Case 12
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr12Get()
            ' Id 13 reads slot 2. On a cache where only the writable ids 9 or 16 have run, slot 2
            ' is still Nothing, so this id builds the read-only object.
            Case 13
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr13Get()
            ' Id 14 calls ValueType___Expr14Get. Getter names carry the case id as a suffix, so
            ' renumbering a case means the getter referenced here has to change with it.
            Case 14
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr14Get()
            ' Id 15 is the last read-only id before the second writable context 3 id, 16. Its
            ' steps match ids 10 to 14 except for the getter.
            Case 15
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr15Get()
            ' Id 16 requests the cache through Workflow1_TypedDataContext3 rather than its
            ' read-only class, as id 9 does. Both ids then test and read slot 3.
            Case 16
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(3) Is Nothing) Then
                    compiledDataContexts(3) = New Workflow1_TypedDataContext3(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext3 = DirectCast(compiledDataContexts(3), Workflow1_TypedDataContext3)
                ' This is the second writable Boolean in context 3. It shares slot 3 with
                ' expression 9 but has its own getter and setter pair.
                Return typedDataContext.GetLocation(Of Global.System.Boolean)(AddressOf typedDataContext.ValueType___Expr16Get, AddressOf typedDataContext.ValueType___Expr16Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 17 to 19 close the context 3 block with three more slot 2 reads. Each is a
            ' single getter call on whatever object slot 2 holds.
            Case 17
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr17Get()
            ' Id 18 does not use expressionId past the Select. Only the writable cases forward the
            ' id, as an argument to GetLocation.
            Case 18
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr18Get()
            ' Id 19 is the last context 3 id. No case from 20 onward touches slot 2 or slot 3.
            Case 19
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext3_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(2) Is Nothing) Then
                    compiledDataContexts(2) = New Workflow1_TypedDataContext3_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(2), Workflow1_TypedDataContext3_ForReadOnly).ValueType___Expr19Get()
            ' Example: if ids 0 to 5 have already run against this cache, id 20 finds slot 0
            ' filled. It calls ValueType___Expr20Get on the object built by whichever of those ids
            ' ran first.
            Case 20
                ' Expression 20 goes back to slot 0. One context object serves ids spread across
                ' the whole range, not just a contiguous block.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr20Get()
            ' Id 21 is the only id whose Location carries DBDefinitionFile. The slot 1 object it
            ' binds to may have been created by id 3 on an earlier call. If no writable context 2
            ' id has run yet on this cache, this call creates it.
            Case 21
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                ' This Location is typed Global.Entity.DBShema.DBDefinitionFile, so writes must
                ' supply that type. The namespace is spelled as declared elsewhere.
                Return typedDataContext.GetLocation(Of Global.Entity.DBShema.DBDefinitionFile)(AddressOf typedDataContext.ValueType___Expr21Get, AddressOf typedDataContext.ValueType___Expr21Set, expressionId, Me.rootActivity, activityContext)
            ' Id 22 is a read-only slot 0 id between the writable ids 21 and 23. The Select keys
            ' on the id alone, so neighbouring ids can switch between slot 0 and slot 1 freely.
            Case 22
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr22Get()
            ' Writing through the Location for id 23 reaches ValueType___Expr23Set on the slot 1
            ' object, and reading reaches ValueType___Expr23Get. Neither accessor is called
            ' directly in this case.
            Case 23
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                ' The Location is typed Global.Entity.DBShema.DBVersion. Expressions 26, 29, 31
                ' and 33 return Locations of the same type from the same slot 1 context, each with
                ' its own getter and setter.
                Return typedDataContext.GetLocation(Of Global.Entity.DBShema.DBVersion)(AddressOf typedDataContext.ValueType___Expr23Get, AddressOf typedDataContext.ValueType___Expr23Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 24 and 25 are consecutive slot 0 reads that differ only in the getter name.
            ' Either one builds the slot 0 object if it is the first slot 0 id to run on this
            ' cache.
            Case 24
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr24Get()
            ' The index 0 in the If test, in the assignment and in the DirectCast must agree. If
            ' one of them drifted, the getter could run on an object of another class, or the cast
            ' could throw.
            Case 25
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr25Get()
            ' Id 26 builds the slot 1 object only if no earlier call of any slot 1 id has filled
            ' it. Otherwise the If below is skipped and only the accessor pair changes.
            Case 26
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                ' This is a separate DBVersion Location. Writing through it goes to the setter for
                ' expression 26, not to the one for 23.
                Return typedDataContext.GetLocation(Of Global.Entity.DBShema.DBVersion)(AddressOf typedDataContext.ValueType___Expr26Get, AddressOf typedDataContext.ValueType___Expr26Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 27 and 28 are back-to-back read-only slot 0 ids between the DBVersion Locations
            ' of ids 26 and 29.
            Case 27
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr27Get()
            ' Id 28 returns ValueType___Expr28Get through an Object result. If that getter returns
            ' a value type, the value is boxed here and the caller has to unbox it to the same
            ' type.
            Case 28
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr28Get()
            ' Id 29 is the third DBVersion Location. The AddressOf delegates are created anew on
            ' each call, and they bind to the object that is in slot 1 at that moment.
            Case 29
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                Return typedDataContext.GetLocation(Of Global.Entity.DBShema.DBVersion)(AddressOf typedDataContext.ValueType___Expr29Get, AddressOf typedDataContext.ValueType___Expr29Set, expressionId, Me.rootActivity, activityContext)
            ' Id 30 reads slot 0 between DBVersion ids 29 and 31. Its DirectCast holds because
            ' every branch that fills slot 0 in this method stores the read-only context 2 class
            ' there.
            Case 30
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr30Get()
            ' Id 31 is the fourth DBVersion Location from slot 1. Each call to it makes a fresh
            ' pair of delegates to ValueType___Expr31Get and ValueType___Expr31Set before
            ' GetLocation is called.
            Case 31
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                Return typedDataContext.GetLocation(Of Global.Entity.DBShema.DBVersion)(AddressOf typedDataContext.ValueType___Expr31Get, AddressOf typedDataContext.ValueType___Expr31Set, expressionId, Me.rootActivity, activityContext)
            ' Id 32 is a slot 0 read. Like every read-only case, it uses expressionId only for the
            ' Select that chose this branch.
            Case 32
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr32Get()
            ' Id 33 is the last DBVersion Location. After it, ids 34 to 38 leave context 2 for
            ' context 4.
            Case 33
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                Return typedDataContext.GetLocation(Of Global.Entity.DBShema.DBVersion)(AddressOf typedDataContext.ValueType___Expr33Get, AddressOf typedDataContext.ValueType___Expr33Set, expressionId, Me.rootActivity, activityContext)
            ' For id 34 when slot 4 is empty, a read-only context 4 object is created from this
            ' call's locations. Ids 35 to 38 then find it in place on later calls against the same
            ' cache.
            Case 34
                ' Expressions 34 to 38 read through the read-only context 4.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext4_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 4 holds only Workflow1_TypedDataContext4_ForReadOnly. No writable class for
                ' context 4 appears in this method, so no expression here writes through context
                ' 4.
                If (compiledDataContexts(4) Is Nothing) Then
                    compiledDataContexts(4) = New Workflow1_TypedDataContext4_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(4), Workflow1_TypedDataContext4_ForReadOnly).ValueType___Expr34Get()
            ' Id 35 calls ValueType___Expr35Get on slot 4. The cache helper is called on the
            ' context 4 read-only class here, not on a context 2 class.
            Case 35
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext4_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(4) Is Nothing) Then
                    compiledDataContexts(4) = New Workflow1_TypedDataContext4_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(4), Workflow1_TypedDataContext4_ForReadOnly).ValueType___Expr35Get()
            ' Id 36 is the middle of the five context 4 ids. No writable case reads slot 4, so
            ' every access to it goes through a getter, and none of these cases offers a setter.
            Case 36
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext4_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(4) Is Nothing) Then
                    compiledDataContexts(4) = New Workflow1_TypedDataContext4_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(4), Workflow1_TypedDataContext4_ForReadOnly).ValueType___Expr36Get()
            ' Id 37: if slot 4 ever held an object of another class, the DirectCast would throw
            ' InvalidCastException, and the caller would get an exception instead of a value.
            Case 37
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext4_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(4) Is Nothing) Then
                    compiledDataContexts(4) = New Workflow1_TypedDataContext4_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(4), Workflow1_TypedDataContext4_ForReadOnly).ValueType___Expr37Get()
            ' Id 38 is the last context 4 id. No other case reads or writes slot 4.
            Case 38
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext4_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(4) Is Nothing) Then
                    compiledDataContexts(4) = New Workflow1_TypedDataContext4_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(4), Workflow1_TypedDataContext4_ForReadOnly).ValueType___Expr38Get()
            ' Id 39 goes back to slot 0 after the context 4 block. The slot 0 object may have come
            ' from any earlier slot 0 id on this cache, and if one exists, no new object is built.
            Case 39
                ' Expressions 39 to 43, 45, 46 and 51 to 54 return to the slot 0 context.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr39Get()
            ' Id 40 returns ValueType___Expr40Get from the shared slot 0 object. Nothing in this
            ' case replaces slot 0 once it is filled.
            Case 40
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr40Get()
            ' Id 41, like ids 39 to 43, repeats the fetch, the fill-if-empty step and the cast,
            ' with only the getter name changed.
            Case 41
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr41Get()
            ' Id 42 fetches the cache array afresh through the helper on each call. The slot test
            ' therefore looks at the array the helper returns for this call's activityContext.
            Case 42
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr42Get()
            ' Id 43 is the last slot 0 read before the writable id 44 switches to slot 1 and the
            ' Int32 type.
            Case 43
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr43Get()
            ' Id 44 is the first Int32 Location. Slot 1 also serves the DateTime, DBDefinitionFile
            ' and DBVersion ids, so one context 2 object backs Locations of several types.
            Case 44
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                ' This Location is typed Int32. Expressions 47 and 48 also return Int32 Locations
                ' from slot 1, each bound to its own pair of accessors.
                Return typedDataContext.GetLocation(Of Global.System.Int32)(AddressOf typedDataContext.ValueType___Expr44Get, AddressOf typedDataContext.ValueType___Expr44Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 45 and 46 sit between the Int32 Locations of ids 44 and 47. They read slot 0,
            ' not slot 1, and return values rather than Locations.
            Case 45
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr45Get()
            ' Id 46 returns a plain value. The id alone decides whether the caller gets a value or
            ' a Location, so a caller must know which kind each id produces.
            Case 46
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr46Get()
            ' Id 47 is the second Int32 Location. Its setter is ValueType___Expr47Set, which is
            ' separate from the setters of ids 44 and 48 even though all three live on the slot 1
            ' object.
            Case 47
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                Return typedDataContext.GetLocation(Of Global.System.Int32)(AddressOf typedDataContext.ValueType___Expr47Get, AddressOf typedDataContext.ValueType___Expr47Set, expressionId, Me.rootActivity, activityContext)
            ' Id 48 is the last Int32 Location of slot 1 before the context 5 pair at ids 49 and
            ' 50.
            Case 48
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                Return typedDataContext.GetLocation(Of Global.System.Int32)(AddressOf typedDataContext.ValueType___Expr48Get, AddressOf typedDataContext.ValueType___Expr48Set, expressionId, Me.rootActivity, activityContext)
            ' Trace for id 49: the helper is called on the context 5 read-only class, slot 5 is
            ' tested, a new object is built if it is empty, and ValueType___Expr49Get runs on it.
            Case 49
                ' Expressions 49 and 50 are the only users of context 5.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext5_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 5 holds only Workflow1_TypedDataContext5_ForReadOnly. Context 5 has no
                ' writable class in this method.
                If (compiledDataContexts(5) Is Nothing) Then
                    compiledDataContexts(5) = New Workflow1_TypedDataContext5_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(5), Workflow1_TypedDataContext5_ForReadOnly).ValueType___Expr49Get()
            ' Id 50 is the second and last user of slot 5. On the same cache it reuses the object
            ' built by id 49 if that id ran first.
            Case 50
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext5_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(5) Is Nothing) Then
                    compiledDataContexts(5) = New Workflow1_TypedDataContext5_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(5), Workflow1_TypedDataContext5_ForReadOnly).ValueType___Expr50Get()
            ' Ids 51 to 54 resume slot 0 reads after context 5. If slot 0 is still empty at this
            ' point, whichever of these ids runs first builds it.
            Case 51
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr51Get()
            ' Id 52 follows the same three steps as id 51, with ValueType___Expr52Get as its
            ' getter.
            Case 52
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr52Get()
            ' Id 53 reads slot 0. The type of its result is whatever ValueType___Expr53Get
            ' declares, returned here as Object.
            Case 53
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr53Get()
            ' Id 54 is the last slot 0 read until id 161. Ids 55 to 160 all use other slots.
            Case 54
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr54Get()
            ' Id 55 starts the context 6 block. When slot 6 is empty, it builds the object from
            ' this call's locations, and that object then serves ids 56 to 62 and 66 to 70 on the
            ' same cache.
            Case 55
                ' Expressions 55 to 62 and 66 to 70 read through context 6.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 6 holds only Workflow1_TypedDataContext6_ForReadOnly. Context 6 has no
                ' writable form in this method.
                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr55Get()
            ' Id 56 calls ValueType___Expr56Get on slot 6. The helper is invoked on the context 6
            ' read-only class with the same arguments as every other case.
            Case 56
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr56Get()
            ' Id 57: slot 6 is read-only, so the caller gets a value and has no setter to write
            ' back through.
            Case 57
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr57Get()
            ' Id 58 is a plain slot 6 read. The order of calls among the context 6 ids does not
            ' matter, because whichever one runs first on a cache builds the shared object.
            Case 58
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr58Get()
            ' Id 59 repeats the slot 6 steps. It builds nothing if any other context 6 id has
            ' already filled the slot.
            Case 59
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr59Get()
            ' Id 60 is the sixth context 6 read. Like its neighbours, it leaves slot 6 untouched
            ' when the slot is already filled.
            Case 60
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr60Get()
            ' Id 61's getter result is boxed into the Object return value if it is a value type,
            ' and the caller casts it back.
            Case 61
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr61Get()
            ' Id 62 is the last slot 6 read before the context 7 ids at 63 to 65.
            Case 62
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr62Get()
            ' Trace for id 63: the helper is called on the context 7 read-only class, slot 7 is
            ' filled if empty, and ValueType___Expr63Get supplies the value.
            Case 63
                ' Expressions 63 to 65 read through context 7, between two runs that use context
                ' 6.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext7_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 7 holds only Workflow1_TypedDataContext7_ForReadOnly.
                If (compiledDataContexts(7) Is Nothing) Then
                    compiledDataContexts(7) = New Workflow1_TypedDataContext7_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(7), Workflow1_TypedDataContext7_ForReadOnly).ValueType___Expr63Get()
            ' Id 64 reuses the slot 7 object if id 63 or id 65 ran earlier on this cache.
            Case 64
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext7_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(7) Is Nothing) Then
                    compiledDataContexts(7) = New Workflow1_TypedDataContext7_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(7), Workflow1_TypedDataContext7_ForReadOnly).ValueType___Expr64Get()
            ' Id 65 is the last of the three context 7 reads. No other case uses slot 7.
            Case 65
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext7_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(7) Is Nothing) Then
                    compiledDataContexts(7) = New Workflow1_TypedDataContext7_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(7), Workflow1_TypedDataContext7_ForReadOnly).ValueType___Expr65Get()
            ' If slot 6 is still empty when id 66 runs, this case builds it, and ids 55 to 62 then
            ' reuse that object on later calls.
            Case 66
                ' Ids 66 to 70 go back to slot 6, so the context created for 55 to 62 is reused.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr66Get()
            ' Id 67 shows that slot numbers are fixed per class, not per block of ids. It uses
            ' slot 6 even though it comes after context 7's slot 7.
            Case 67
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr67Get()
            ' Id 68 calls ValueType___Expr68Get on slot 6 and returns the result unchanged.
            Case 68
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr68Get()
            ' Id 69 is the fourth of the five trailing context 6 reads. Its steps match ids 66 to
            ' 70 except for the getter.
            Case 69
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr69Get()
            ' Id 70 is the last id to touch slot 6. After it, context 9 takes over in slots 8 and
            ' 9.
            Case 70
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext6_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(6) Is Nothing) Then
                    compiledDataContexts(6) = New Workflow1_TypedDataContext6_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(6), Workflow1_TypedDataContext6_ForReadOnly).ValueType___Expr70Get()
            ' For id 71 the helper is called on the context 9 read-only class and slot 8 is
            ' tested. The object built there also serves ids 72 to 74, 78, 79 and 99 to 101.
            Case 71
                ' Context 9 is used by ids 71 to 82 and 99 to 101. Read-only ids go to slot 8 and
                ' writable ids go to slot 9.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 8 holds Workflow1_TypedDataContext9_ForReadOnly. The numbers differ: the
                ' context number is 9 but the slot is 8.
                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr71Get()
            ' Id 72 casts slot 8 to the context 9 read-only class. Slot 8 never receives any other
            ' class in this method, so the cast holds whenever the slot is filled here.
            Case 72
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr72Get()
            ' Id 73 is a slot 8 read like id 72 and differs only in the getter it calls.
            Case 73
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr73Get()
            ' Id 74 is the last read-only context 9 id before the writable ids 75 to 77.
            Case 74
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr74Get()
            ' Id 75, when slot 9 is empty, builds it and returns a Boolean Location. Slot 8 stays
            ' empty until a read-only context 9 id runs.
            Case 75
                ' This is the writable form of context 9, kept apart from slot 8.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 9 holds only Workflow1_TypedDataContext9. Expressions 75, 76, 77, 80, 81
                ' and 82 expect that type here.
                If (compiledDataContexts(9) Is Nothing) Then
                    compiledDataContexts(9) = New Workflow1_TypedDataContext9(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext9 = DirectCast(compiledDataContexts(9), Workflow1_TypedDataContext9)
                ' This Location is typed Boolean and is bound to the accessors for expression 75.
                Return typedDataContext.GetLocation(Of Global.System.Boolean)(AddressOf typedDataContext.ValueType___Expr75Get, AddressOf typedDataContext.ValueType___Expr75Set, expressionId, Me.rootActivity, activityContext)
            ' Id 76 reuses slot 9 when any writable context 9 id has already filled it. Only the
            ' accessor pair and the type argument differ from id 75.
            Case 76
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(9) Is Nothing) Then
                    compiledDataContexts(9) = New Workflow1_TypedDataContext9(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext9 = DirectCast(compiledDataContexts(9), Workflow1_TypedDataContext9)
                ' This Location is typed Global.DBMigration.SqlScriptGenerator.DiffInfo.
                ' Expression 82 returns another Location of the same type from this slot, with
                ' different accessors.
                Return typedDataContext.GetLocation(Of Global.DBMigration.SqlScriptGenerator.DiffInfo)(AddressOf typedDataContext.ValueType___Expr76Get, AddressOf typedDataContext.ValueType___Expr76Set, expressionId, Me.rootActivity, activityContext)
            ' Id 77 binds ValueType___Expr77Get and ValueType___Expr77Set. A value written through
            ' its Location goes to that setter on the slot 9 object.
            Case 77
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(9) Is Nothing) Then
                    compiledDataContexts(9) = New Workflow1_TypedDataContext9(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext9 = DirectCast(compiledDataContexts(9), Workflow1_TypedDataContext9)
                ' This Location is typed Int32. Expressions 80 and 81 are two more Int32 Locations
                ' from the same slot 9 context.
                Return typedDataContext.GetLocation(Of Global.System.Int32)(AddressOf typedDataContext.ValueType___Expr77Get, AddressOf typedDataContext.ValueType___Expr77Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 78 and 79 are read-only and go back to slot 8, between the writable ids 77 and
            ' 80.
            Case 78
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr78Get()
            ' Id 79 returns a value, not a Location, even though the ids on both sides of the 78
            ' and 79 pair return Locations.
            Case 79
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr79Get()
            ' Id 80 is the second Int32 Location of context 9. Its helper call goes through
            ' Workflow1_TypedDataContext9, the same class that is stored in slot 9.
            Case 80
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(9) Is Nothing) Then
                    compiledDataContexts(9) = New Workflow1_TypedDataContext9(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext9 = DirectCast(compiledDataContexts(9), Workflow1_TypedDataContext9)
                Return typedDataContext.GetLocation(Of Global.System.Int32)(AddressOf typedDataContext.ValueType___Expr80Get, AddressOf typedDataContext.ValueType___Expr80Set, expressionId, Me.rootActivity, activityContext)
            ' Id 81 is the third Int32 Location from slot 9, bound to ValueType___Expr81Get and
            ' ValueType___Expr81Set.
            Case 81
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(9) Is Nothing) Then
                    compiledDataContexts(9) = New Workflow1_TypedDataContext9(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext9 = DirectCast(compiledDataContexts(9), Workflow1_TypedDataContext9)
                Return typedDataContext.GetLocation(Of Global.System.Int32)(AddressOf typedDataContext.ValueType___Expr81Get, AddressOf typedDataContext.ValueType___Expr81Set, expressionId, Me.rootActivity, activityContext)
            ' Id 82 is the second DiffInfo Location and the last writable context 9 id. The next
            ' case starts context 10.
            Case 82
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(9) Is Nothing) Then
                    compiledDataContexts(9) = New Workflow1_TypedDataContext9(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext9 = DirectCast(compiledDataContexts(9), Workflow1_TypedDataContext9)
                Return typedDataContext.GetLocation(Of Global.DBMigration.SqlScriptGenerator.DiffInfo)(AddressOf typedDataContext.ValueType___Expr82Get, AddressOf typedDataContext.ValueType___Expr82Set, expressionId, Me.rootActivity, activityContext)
            ' Trace for id 83 when slot 10 is empty: a read-only context 10 object is created, and
            ' ValueType___Expr83Get gives the returned value.
            Case 83
                ' Expressions 83 to 98 use context 10. Ids 87, 89, 92, 94, 96 and 98 are
                ' writable. The rest read through the read-only form.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 10 holds only Workflow1_TypedDataContext10_ForReadOnly.
                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr83Get()
            ' Id 84 reads slot 10. That object is shared with ids 83, 85, 86, 88, 90, 91, 93, 95
            ' and 97.
            Case 84
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr84Get()
            ' Id 85 builds the slot 10 object only when no other read-only context 10 id has run
            ' before on this cache.
            Case 85
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr85Get()
            ' Id 86 is the last read-only context 10 id before the first writable one, 87.
            Case 86
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr86Get()
            ' Id 87, when run first, fills slot 11, not slot 10. A following read-only id such as
            ' 88 still builds its own object in slot 10.
            Case 87
                ' This is the writable form of context 10, stored one slot higher than its
                ' read-only form.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 11 holds only Workflow1_TypedDataContext10. Expressions 87, 89, 92, 94, 96
                ' and 98 expect it.
                If (compiledDataContexts(11) Is Nothing) Then
                    compiledDataContexts(11) = New Workflow1_TypedDataContext10(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext10 = DirectCast(compiledDataContexts(11), Workflow1_TypedDataContext10)
                ' This Location is typed String. All writable expressions of context 10 wrap
                ' String accessors.
                Return typedDataContext.GetLocation(Of Global.System.String)(AddressOf typedDataContext.ValueType___Expr87Get, AddressOf typedDataContext.ValueType___Expr87Set, expressionId, Me.rootActivity, activityContext)
            ' Id 88 is a read-only slot 10 id between the writable ids 87 and 89. From here to id
            ' 98, context 10 mixes read-only and writable ids.
            Case 88
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr88Get()
            ' Id 89 is the second String Location. It reuses the slot 11 object from id 87 if that
            ' id ran first on this cache.
            Case 89
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(11) Is Nothing) Then
                    compiledDataContexts(11) = New Workflow1_TypedDataContext10(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext10 = DirectCast(compiledDataContexts(11), Workflow1_TypedDataContext10)
                Return typedDataContext.GetLocation(Of Global.System.String)(AddressOf typedDataContext.ValueType___Expr89Get, AddressOf typedDataContext.ValueType___Expr89Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 90 and 91 are consecutive slot 10 reads with the getters ValueType___Expr90Get
            ' and ValueType___Expr91Get.
            Case 90
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr90Get()
            ' Id 91 reads slot 10. The next id, 92, goes back to the writable slot 11.
            Case 91
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr91Get()
            ' Id 92's Location writes a String through ValueType___Expr92Set on the slot 11
            ' object.
            Case 92
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(11) Is Nothing) Then
                    compiledDataContexts(11) = New Workflow1_TypedDataContext10(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext10 = DirectCast(compiledDataContexts(11), Workflow1_TypedDataContext10)
                Return typedDataContext.GetLocation(Of Global.System.String)(AddressOf typedDataContext.ValueType___Expr92Get, AddressOf typedDataContext.ValueType___Expr92Set, expressionId, Me.rootActivity, activityContext)
            ' Id 93 is a single read-only id between the String Locations of ids 92 and 94.
            Case 93
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr93Get()
            ' Id 94 is the fourth String Location of context 10, bound to its own accessor pair on
            ' the slot 11 object.
            Case 94
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(11) Is Nothing) Then
                    compiledDataContexts(11) = New Workflow1_TypedDataContext10(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext10 = DirectCast(compiledDataContexts(11), Workflow1_TypedDataContext10)
                Return typedDataContext.GetLocation(Of Global.System.String)(AddressOf typedDataContext.ValueType___Expr94Get, AddressOf typedDataContext.ValueType___Expr94Set, expressionId, Me.rootActivity, activityContext)
            ' Id 95 reads slot 10 through ValueType___Expr95Get. The read-only and writable
            ' context 10 objects are distinct, so this read does not go through slot 11.
            Case 95
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr95Get()
            ' Id 96 is the fifth String Location. Every call creates new delegates to
            ' ValueType___Expr96Get and ValueType___Expr96Set before GetLocation runs.
            Case 96
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(11) Is Nothing) Then
                    compiledDataContexts(11) = New Workflow1_TypedDataContext10(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext10 = DirectCast(compiledDataContexts(11), Workflow1_TypedDataContext10)
                Return typedDataContext.GetLocation(Of Global.System.String)(AddressOf typedDataContext.ValueType___Expr96Get, AddressOf typedDataContext.ValueType___Expr96Set, expressionId, Me.rootActivity, activityContext)
            ' Id 97 is the last read-only context 10 id. No case after 98 touches slots 10 or 11.
            Case 97
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(10) Is Nothing) Then
                    compiledDataContexts(10) = New Workflow1_TypedDataContext10_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(10), Workflow1_TypedDataContext10_ForReadOnly).ValueType___Expr97Get()
            ' Id 98 is the last String Location of context 10 and the last use of slot 11.
            Case 98
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext10.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(11) Is Nothing) Then
                    compiledDataContexts(11) = New Workflow1_TypedDataContext10(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext10 = DirectCast(compiledDataContexts(11), Workflow1_TypedDataContext10)
                Return typedDataContext.GetLocation(Of Global.System.String)(AddressOf typedDataContext.ValueType___Expr98Get, AddressOf typedDataContext.ValueType___Expr98Set, expressionId, Me.rootActivity, activityContext)
            ' Id 99 tests slot 8 again. If the slot is empty, this call builds the read-only
            ' context 9 object from the locations passed now.
            Case 99
                ' Ids 99 to 101 go back to slot 8 for context 9. Their slot was filled earlier if
                ' any id from 71 to 82 has already run against this cache.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr99Get()
            ' Id 100 reads slot 8 through ValueType___Expr100Get. From here the getter suffix has
            ' three digits, and it still matches the case id.
            Case 100
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr100Get()
            ' Id 101 is the last slot 8 read. No later case uses context 9.
            Case 101
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext9_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(8) Is Nothing) Then
                    compiledDataContexts(8) = New Workflow1_TypedDataContext9_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(8), Workflow1_TypedDataContext9_ForReadOnly).ValueType___Expr101Get()
            ' Trace for id 102: the helper is called on the context 8 read-only class, slot 12 is
            ' filled if empty, and ValueType___Expr102Get gives the value.
            Case 102
                ' Context 8 is stored after contexts 9 and 10, in slots 12 and 16. Its slot
                ' numbers cannot be worked out from its class number.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 12 holds only Workflow1_TypedDataContext8_ForReadOnly. Expressions 102, 119
                ' to 122, 124, 125, 128 and 157 cast it to that type.
                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr102Get()
            ' Id 103 is the first context 11 id. When slot 13 is empty it builds it, and ids 104
            ' and 111 to 118 then reuse that object.
            Case 103
                ' Expressions 103, 104 and 111 to 118 read through context 11.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 13 holds only Workflow1_TypedDataContext11_ForReadOnly. Context 11 has no
                ' writable form in this method.
                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr103Get()
            ' Id 104 reads slot 13 just before the context 12 block at ids 105 to 110.
            Case 104
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr104Get()
            ' Id 105 fills slot 14 when it is empty, and ids 107 to 110 read the same object
            ' afterwards.
            Case 105
                ' Expressions 105 and 107 to 110 read through context 12.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext12_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 14 holds only Workflow1_TypedDataContext12_ForReadOnly.
                If (compiledDataContexts(14) Is Nothing) Then
                    compiledDataContexts(14) = New Workflow1_TypedDataContext12_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(14), Workflow1_TypedDataContext12_ForReadOnly).ValueType___Expr105Get()
            ' Id 106 fills slot 15, not slot 14. Calling it does not prepare the read-only object
            ' that ids 105 and 107 to 110 use.
            Case 106
                ' Expression 106 is the only writable expression of context 12.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext12.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 15 holds only Workflow1_TypedDataContext12.
                If (compiledDataContexts(15) Is Nothing) Then
                    compiledDataContexts(15) = New Workflow1_TypedDataContext12(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext12 = DirectCast(compiledDataContexts(15), Workflow1_TypedDataContext12)
                ' This Location is typed String and wraps the accessors for expression 106.
                Return typedDataContext.GetLocation(Of Global.System.String)(AddressOf typedDataContext.ValueType___Expr106Get, AddressOf typedDataContext.ValueType___Expr106Set, expressionId, Me.rootActivity, activityContext)
            ' Id 107 reads slot 14 after the writable id 106. If only id 106 has run so far, slot
            ' 14 is still empty and is built here.
            Case 107
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext12_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(14) Is Nothing) Then
                    compiledDataContexts(14) = New Workflow1_TypedDataContext12_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(14), Workflow1_TypedDataContext12_ForReadOnly).ValueType___Expr107Get()
            ' Id 108 reuses slot 14 if any of ids 105, 107, 109 or 110 ran earlier on this cache.
            Case 108
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext12_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(14) Is Nothing) Then
                    compiledDataContexts(14) = New Workflow1_TypedDataContext12_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(14), Workflow1_TypedDataContext12_ForReadOnly).ValueType___Expr108Get()
            ' Id 109 casts slot 14 to the read-only context 12 class. That is the only class this
            ' method stores in slot 14.
            Case 109
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext12_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(14) Is Nothing) Then
                    compiledDataContexts(14) = New Workflow1_TypedDataContext12_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(14), Workflow1_TypedDataContext12_ForReadOnly).ValueType___Expr109Get()
            ' Id 110 is the last context 12 id. Slots 14 and 15 are not used after it.
            Case 110
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext12_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(14) Is Nothing) Then
                    compiledDataContexts(14) = New Workflow1_TypedDataContext12_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(14), Workflow1_TypedDataContext12_ForReadOnly).ValueType___Expr110Get()
            ' When slot 13 was filled by id 103 or id 104, id 111 builds nothing and only calls
            ' ValueType___Expr111Get.
            Case 111
                ' Ids 111 to 118 go back to slot 13, after context 12 is used at ids 105 to 110.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr111Get()
            ' Id 112 is a slot 13 read with its own getter. The rest of its steps match ids 111 to
            ' 118.
            Case 112
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr112Get()
            ' Id 113 requests the cache through the context 11 read-only class, as every slot 13
            ' case does.
            Case 113
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr113Get()
            ' Id 114 is the fourth of the eight trailing context 11 reads, ids 111 to 118.
            Case 114
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr114Get()
            ' Id 115 returns ValueType___Expr115Get's result as Object, boxed if that getter
            ' returns a value type.
            Case 115
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr115Get()
            ' Id 116 reads slot 13. A context built earlier by another slot 13 id keeps serving
            ' it, whatever locations this call passes.
            Case 116
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr116Get()
            ' Id 117 is the second-to-last context 11 read.
            Case 117
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr117Get()
            ' Id 118 is the last use of slot 13 and of context 11.
            Case 118
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext11_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(13) Is Nothing) Then
                    compiledDataContexts(13) = New Workflow1_TypedDataContext11_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(13), Workflow1_TypedDataContext11_ForReadOnly).ValueType___Expr118Get()
            ' Id 119 reuses slot 12 if id 102 already filled it. Otherwise it builds the read-only
            ' context 8 object now.
            Case 119
                ' Ids 119 to 122 go back to slot 12 for context 8.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr119Get()
            ' Id 120 reads slot 12 through ValueType___Expr120Get. It builds nothing when id 102
            ' or 119 has already run on this cache.
            Case 120
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr120Get()
            ' Id 121 is a slot 12 read between ids 120 and 122.
            Case 121
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr121Get()
            ' Id 122 is the last read-only context 8 id before the writable id 123.
            Case 122
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr122Get()
            ' Id 123, when slot 16 is empty, fills it. The read-only object in slot 12 and this
            ' writable one are separate objects, so writes through this Location go only to the
            ' slot 16 object's setter.
            Case 123
                ' Expression 123 is the only writable expression of context 8. It is stored four
                ' slots away from the read-only form of context 8.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 16 holds only Workflow1_TypedDataContext8.
                If (compiledDataContexts(16) Is Nothing) Then
                    compiledDataContexts(16) = New Workflow1_TypedDataContext8(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext8 = DirectCast(compiledDataContexts(16), Workflow1_TypedDataContext8)
                ' This Location is typed Int32 and wraps the accessors for expression 123.
                Return typedDataContext.GetLocation(Of Global.System.Int32)(AddressOf typedDataContext.ValueType___Expr123Get, AddressOf typedDataContext.ValueType___Expr123Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 124 and 125 resume slot 12 reads after the Int32 Location of id 123.
            Case 124
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr124Get()
            ' Id 125 is the last slot 12 read before the context 13 pair at ids 126 and 127.
            Case 125
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr125Get()
            ' Id 126 fills slot 17 when it is empty and returns ValueType___Expr126Get.
            Case 126
                ' Expressions 126 and 127 are the only users of context 13.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext13_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 17 holds only Workflow1_TypedDataContext13_ForReadOnly.
                If (compiledDataContexts(17) Is Nothing) Then
                    compiledDataContexts(17) = New Workflow1_TypedDataContext13_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(17), Workflow1_TypedDataContext13_ForReadOnly).ValueType___Expr126Get()
            ' Id 127 is the only other slot 17 id. It reuses the object from id 126 on the same
            ' cache.
            Case 127
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext13_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(17) Is Nothing) Then
                    compiledDataContexts(17) = New Workflow1_TypedDataContext13_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(17), Workflow1_TypedDataContext13_ForReadOnly).ValueType___Expr127Get()
            ' Id 128 goes back to slot 12 after context 13 and reads ValueType___Expr128Get.
            Case 128
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr128Get()
            ' Id 129 fills slot 18 when it is empty. Ids 130 and 132 to 134 read the same object.
            Case 129
                ' Expressions 129, 130 and 132 to 134 read through context 15. Context 15 is
                ' stored before context 14.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext15_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 18 holds only Workflow1_TypedDataContext15_ForReadOnly.
                If (compiledDataContexts(18) Is Nothing) Then
                    compiledDataContexts(18) = New Workflow1_TypedDataContext15_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(18), Workflow1_TypedDataContext15_ForReadOnly).ValueType___Expr129Get()
            ' Id 130 reads slot 18 just before the writable id 131.
            Case 130
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext15_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(18) Is Nothing) Then
                    compiledDataContexts(18) = New Workflow1_TypedDataContext15_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(18), Workflow1_TypedDataContext15_ForReadOnly).ValueType___Expr130Get()
            ' Id 131 fills slot 19, a separate object from slot 18, and returns a String Location
            ' over ValueType___Expr131Get and ValueType___Expr131Set.
            Case 131
                ' Expression 131 is the only writable expression of context 15.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext15.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 19 holds only Workflow1_TypedDataContext15.
                If (compiledDataContexts(19) Is Nothing) Then
                    compiledDataContexts(19) = New Workflow1_TypedDataContext15(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext15 = DirectCast(compiledDataContexts(19), Workflow1_TypedDataContext15)
                ' This Location is typed String and wraps the accessors for expression 131.
                Return typedDataContext.GetLocation(Of Global.System.String)(AddressOf typedDataContext.ValueType___Expr131Get, AddressOf typedDataContext.ValueType___Expr131Set, expressionId, Me.rootActivity, activityContext)
            ' Id 132 resumes slot 18 reads after the String Location of id 131.
            Case 132
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext15_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(18) Is Nothing) Then
                    compiledDataContexts(18) = New Workflow1_TypedDataContext15_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(18), Workflow1_TypedDataContext15_ForReadOnly).ValueType___Expr132Get()
            ' Id 133 reads slot 18. Since ids 129 to 134 share one object, the slot is built by
            ' whichever of them runs first on this cache.
            Case 133
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext15_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(18) Is Nothing) Then
                    compiledDataContexts(18) = New Workflow1_TypedDataContext15_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(18), Workflow1_TypedDataContext15_ForReadOnly).ValueType___Expr133Get()
            ' Id 134 is the last context 15 id. Slots 18 and 19 are not touched after it.
            Case 134
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext15_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(18) Is Nothing) Then
                    compiledDataContexts(18) = New Workflow1_TypedDataContext15_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(18), Workflow1_TypedDataContext15_ForReadOnly).ValueType___Expr134Get()
            ' Id 135 fills slot 20 when it is empty. The read-only context 14 object is then
            ' reused by ids 136, 138, 142, 144, 146 to 153 and 156.
            Case 135
                ' Context 14 covers ids 135 to 153 and 156, except 140, 141, 154 and 155. Writable
                ' ids go to slot 21.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 20 holds only Workflow1_TypedDataContext14_ForReadOnly.
                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr135Get()
            ' Id 136 reads slot 20 just before the writable id 137.
            Case 136
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr136Get()
            ' Id 137, when slot 21 is empty, builds it with this call's locations. Ids 139, 143
            ' and 145 then bind to that same object.
            Case 137
                ' This is the writable form of context 14. It serves 137, 139, 143 and 145.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 21 holds only Workflow1_TypedDataContext14.
                If (compiledDataContexts(21) Is Nothing) Then
                    compiledDataContexts(21) = New Workflow1_TypedDataContext14(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext14 = DirectCast(compiledDataContexts(21), Workflow1_TypedDataContext14)
                ' This Location is typed DateTime. Expression 143 returns another DateTime
                ' Location from the same context.
                Return typedDataContext.GetLocation(Of Global.System.DateTime)(AddressOf typedDataContext.ValueType___Expr137Get, AddressOf typedDataContext.ValueType___Expr137Set, expressionId, Me.rootActivity, activityContext)
            ' Id 138 is a single slot 20 read between the writable ids 137 and 139.
            Case 138
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr138Get()
            ' Id 139 reuses slot 21 and returns a Location that wraps ValueType___Expr139Get and
            ' ValueType___Expr139Set.
            Case 139
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(21) Is Nothing) Then
                    compiledDataContexts(21) = New Workflow1_TypedDataContext14(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext14 = DirectCast(compiledDataContexts(21), Workflow1_TypedDataContext14)
                ' This Location is typed Boolean, unlike the DateTime Locations on either side of
                ' it in the same context.
                Return typedDataContext.GetLocation(Of Global.System.Boolean)(AddressOf typedDataContext.ValueType___Expr139Get, AddressOf typedDataContext.ValueType___Expr139Set, expressionId, Me.rootActivity, activityContext)
            ' Id 140 fills slot 22 when it is empty and returns ValueType___Expr140Get.
            Case 140
                ' Expressions 140 and 141 read through context 16, between uses of context 14.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext16_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 22 holds only Workflow1_TypedDataContext16_ForReadOnly.
                If (compiledDataContexts(22) Is Nothing) Then
                    compiledDataContexts(22) = New Workflow1_TypedDataContext16_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(22), Workflow1_TypedDataContext16_ForReadOnly).ValueType___Expr140Get()
            ' Id 141 is the second and last slot 22 read.
            Case 141
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext16_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(22) Is Nothing) Then
                    compiledDataContexts(22) = New Workflow1_TypedDataContext16_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(22), Workflow1_TypedDataContext16_ForReadOnly).ValueType___Expr141Get()
            ' Id 142 goes back to slot 20 after context 16.
            Case 142
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr142Get()
            ' Id 143 is the second DateTime Location of context 14, after id 137, with its own
            ' accessor pair.
            Case 143
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(21) Is Nothing) Then
                    compiledDataContexts(21) = New Workflow1_TypedDataContext14(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext14 = DirectCast(compiledDataContexts(21), Workflow1_TypedDataContext14)
                Return typedDataContext.GetLocation(Of Global.System.DateTime)(AddressOf typedDataContext.ValueType___Expr143Get, AddressOf typedDataContext.ValueType___Expr143Set, expressionId, Me.rootActivity, activityContext)
            ' Id 144 reads slot 20 between the DateTime Location of id 143 and the TimeSpan
            ' Location of id 145.
            Case 144
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr144Get()
            ' Id 145 is the last writable context 14 id and the last use of slot 21.
            Case 145
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(21) Is Nothing) Then
                    compiledDataContexts(21) = New Workflow1_TypedDataContext14(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext14 = DirectCast(compiledDataContexts(21), Workflow1_TypedDataContext14)
                ' This Location is typed TimeSpan, so the setter it wraps accepts only a TimeSpan.
                Return typedDataContext.GetLocation(Of Global.System.TimeSpan)(AddressOf typedDataContext.ValueType___Expr145Get, AddressOf typedDataContext.ValueType___Expr145Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 146 to 153 form an unbroken run of slot 20 reads.
            Case 146
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr146Get()
            ' Id 147 reads slot 20 through ValueType___Expr147Get and builds nothing if the slot
            ' is filled.
            Case 147
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr147Get()
            ' Id 148: the slot 20 object is built here only when the slot is still Nothing.
            Case 148
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr148Get()
            ' Id 149 calls ValueType___Expr149Get and passes its result back unchanged.
            Case 149
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr149Get()
            ' Id 150 requests the cache through the context 14 read-only class, as the other slot
            ' 20 cases do.
            Case 150
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr150Get()
            ' Id 151 reads slot 20. Any id in the run that goes first on a cache builds the object
            ' for the rest.
            Case 151
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr151Get()
            ' Id 152 is the second-to-last id of the 146 to 153 run.
            Case 152
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr152Get()
            ' Id 153 is the last id of the run. Ids 154 and 155 then switch to context 17.
            Case 153
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr153Get()
            ' Id 154 fills slot 23 when it is empty and returns ValueType___Expr154Get.
            Case 154
                ' Expressions 154 and 155 are the only users of context 17.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext17_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 23 holds only Workflow1_TypedDataContext17_ForReadOnly.
                If (compiledDataContexts(23) Is Nothing) Then
                    compiledDataContexts(23) = New Workflow1_TypedDataContext17_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(23), Workflow1_TypedDataContext17_ForReadOnly).ValueType___Expr154Get()
            ' Id 155 reuses the slot 23 object from id 154 on the same cache.
            Case 155
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext17_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(23) Is Nothing) Then
                    compiledDataContexts(23) = New Workflow1_TypedDataContext17_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(23), Workflow1_TypedDataContext17_ForReadOnly).ValueType___Expr155Get()
            ' Id 156 is the last slot 20 read, after the context 17 pair.
            Case 156
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext14_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(20) Is Nothing) Then
                    compiledDataContexts(20) = New Workflow1_TypedDataContext14_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(20), Workflow1_TypedDataContext14_ForReadOnly).ValueType___Expr156Get()
            ' Id 157 reads ValueType___Expr157Get from slot 12. If slot 12 is still empty, this
            ' call builds the object.
            Case 157
                ' Expression 157 goes back to slot 12, so it reuses any context 8 object created
                ' for ids 102 to 128.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext8_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(12) Is Nothing) Then
                    compiledDataContexts(12) = New Workflow1_TypedDataContext8_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(12), Workflow1_TypedDataContext8_ForReadOnly).ValueType___Expr157Get()
            ' Id 158 fills slot 24 when it is empty, and ids 159 and 160 then read the same
            ' object.
            Case 158
                ' Expressions 158 to 160 read through context 18. Its slot is the highest one
                ' used.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext18_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                ' Slot 24 holds only Workflow1_TypedDataContext18_ForReadOnly. It is the highest
                ' index used, one below the 25 passed in every case.
                If (compiledDataContexts(24) Is Nothing) Then
                    compiledDataContexts(24) = New Workflow1_TypedDataContext18_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(24), Workflow1_TypedDataContext18_ForReadOnly).ValueType___Expr158Get()
            ' Id 159 reads slot 24 through ValueType___Expr159Get.
            Case 159
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext18_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(24) Is Nothing) Then
                    compiledDataContexts(24) = New Workflow1_TypedDataContext18_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(24), Workflow1_TypedDataContext18_ForReadOnly).ValueType___Expr159Get()
            ' Id 160 is the last use of slot 24 and of context 18.
            Case 160
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext18_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(24) Is Nothing) Then
                    compiledDataContexts(24) = New Workflow1_TypedDataContext18_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(24), Workflow1_TypedDataContext18_ForReadOnly).ValueType___Expr160Get()
            ' Id 161 reads slot 0 after the long run from 55 to 160 on other slots. The object is
            ' still in place if any slot 0 id ran earlier on this cache.
            Case 161
                ' Expressions 161, 163 to 165 and 167 to 179 return to the slot 0 context used by
                ' the first cases.
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr161Get()
            ' Id 162 reuses slot 1. If no writable context 2 id has run on this cache, this call
            ' builds that object.
            Case 162
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                ' This Location is typed DateTime, like expression 3 from the same slot 1 context,
                ' but it is bound to the accessors for expression 162.
                Return typedDataContext.GetLocation(Of Global.System.DateTime)(AddressOf typedDataContext.ValueType___Expr162Get, AddressOf typedDataContext.ValueType___Expr162Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 163 to 165 are slot 0 reads between the DateTime Location of id 162 and the
            ' TimeSpan Location of id 166.
            Case 163
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr163Get()
            ' Id 164 reads slot 0 through ValueType___Expr164Get and builds nothing if the slot is
            ' already filled.
            Case 164
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr164Get()
            ' Id 165 is the last slot 0 read before id 166.
            Case 165
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr165Get()
            ' Id 166 is the last slot 1 id. Its Location is TimeSpan, while ids 3 and 162 from the
            ' same slot are DateTime.
            Case 166
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(1) Is Nothing) Then
                    compiledDataContexts(1) = New Workflow1_TypedDataContext2(locations, activityContext, true)
                End If

                Dim typedDataContext As Workflow1_TypedDataContext2 = DirectCast(compiledDataContexts(1), Workflow1_TypedDataContext2)
                ' This Location is typed TimeSpan and wraps the accessors for expression 166.
                Return typedDataContext.GetLocation(Of Global.System.TimeSpan)(AddressOf typedDataContext.ValueType___Expr166Get, AddressOf typedDataContext.ValueType___Expr166Set, expressionId, Me.rootActivity, activityContext)
            ' Ids 167 to 179 end the method with thirteen slot 0 reads.
            Case 167
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr167Get()
            ' Id 168 reads slot 0 through ValueType___Expr168Get.
            Case 168
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr168Get()
            ' Id 169: the slot 0 object it uses may have been built by any slot 0 id on this
            ' cache.
            Case 169
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr169Get()
            ' Id 170 is a slot 0 read. Read-only cases do not forward expressionId.
            Case 170
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr170Get()
            ' Id 171 returns ValueType___Expr171Get's result as Object.
            Case 171
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr171Get()
            ' Id 172 repeats the slot 0 steps. A wrong class in slot 0 would make its DirectCast
            ' throw.
            Case 172
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr172Get()
            ' Id 173 reads slot 0. Nothing here writes to slot 0 once it is filled.
            Case 173
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr173Get()
            ' Id 174 is a slot 0 read with its own getter.
            Case 174
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr174Get()
            ' Id 175 reads slot 0. The locations passed now are used only if slot 0 is still
            ' empty.
            Case 175
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr175Get()
            ' Id 176 reads slot 0 through ValueType___Expr176Get.
            Case 176
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr176Get()
            ' Id 177 is the third-from-last id with a case.
            Case 177
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr177Get()
            ' Id 178 is the second-to-last id with a case.
            Case 178
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr178Get()
            ' Id 179 is the highest id with a case. An id of 180 or above falls to Case Else.
            Case 179
                Dim compiledDataContexts() As CompiledDataContext = Workflow1_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 25)

                If (compiledDataContexts(0) Is Nothing) Then
                    compiledDataContexts(0) = New Workflow1_TypedDataContext2_ForReadOnly(locations, activityContext, true)
                End If

                Return DirectCast(compiledDataContexts(0), Workflow1_TypedDataContext2_ForReadOnly).ValueType___Expr179Get()
            ' Ids below 0 or above 179 return Nothing, without touching the cache or throwing. The
            ' root and data-context fields above may still have been set first.
            Case Else
                ' Example: an expressionId of 180 or -1 reaches this line and the caller receives
                ' Nothing. No getter runs, no Location is built and no slot is filled.
                Return Nothing
        End Select
    End Function

End Class
