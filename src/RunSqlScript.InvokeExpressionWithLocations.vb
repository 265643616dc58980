' Maps each numeric expression id that the workflow runtime passes to
' ICompiledExpressionRoot.InvokeExpression onto a method of a typed data context built over the
' supplied list of locations. Ids that only yield a value build a ForReadOnly context and return
' the result of its matching ExprNGet method as an Object. Ids that can be assigned build the
' writable context of the same family and return a Location(Of T) whose getter and setter are that
' context's ExprNGet and ExprNSet pair. A fresh context is made on every call, so no state carries
' between calls apart from the rootActivity field, and ids outside 0 to 57 yield Nothing.
Imports System.Activities
Imports Ixtelix.Data.Info

Partial Class RunSqlScript
    Inherits Activity
    Implements System.ComponentModel.ISupportInitialize, System.Activities.XamlIntegration.ICompiledExpressionRoot


    ''' <summary>
    ''' Starts as Nothing and is set to this same instance the first time InvokeExpression runs;
    ''' after that it keeps that value for the life of the object.
    ''' </summary>
    Private rootActivity As Activity
        ''' <summary>
        ''' The Browsable(False) and EditorBrowsable(Never) attributes keep this method out of
        ''' property grids and IntelliSense, so it is reached through the ICompiledExpressionRoot
        ''' interface rather than called directly. The result is either a plain value boxed into
        ''' Object or a Location(Of T) that the caller reads and writes later.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"), _
         System.ComponentModel.Browsable(False), _
         System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
         Public Function InvokeExpression(expressionId As Integer, locations As System.Collections.Generic.IList(Of System.Activities.Location)) As Object Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
            ' Only the first call sees Nothing here and stores Me; every later call finds the
            ' field set and skips the assignment, so this costs one comparison per evaluation.
            If rootActivity Is Nothing Then
                rootActivity = Me
            End If
            ' Dispatch depends on expressionId alone. In each branch the id, the ExprN method
            ' number and the context family agree, so a new expression needs a case whose number
            ' matches both the method name and the context class that defines that method.
            Select Case (expressionId)
                ' For id 0, a read-only context is built over locations and the call returns
                ' whatever ValueType___Expr0Get yields; a value type comes back boxed because the
                ' function returns Object.
                Case 0
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr0Get()
                Case 1
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr1Get()
                Case 2
                    ' For id 2 the result is not a string but a Location(Of String). Reading it
                    ' calls ValueType___Expr2Get and assigning it calls ValueType___Expr2Set on
                    ' this same context instance, so both directions go through the locations list
                    ' given in this call.
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr2Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr2Set))
                Case 3
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr3Get()
                Case 4
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr4Get()
                Case 5
                    ' Same shape as id 2: a writable String location backed by the Expr5 getter
                    ' and setter pair.
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr5Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr5Set))
                Case 6
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr6Get()
                Case 7
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    ' This is a writable DatabaseInfo location. Assigning through it sets
                    ' execScr.DBInfo.
                    Return dataContext.GetLocation(Of DatabaseInfo)(New System.Func(Of DatabaseInfo)(AddressOf dataContext.ValueType___Expr7Get), New System.Action(Of DatabaseInfo)(AddressOf dataContext.ValueType___Expr7Set))
                Case 8
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr8Get()
                Case 9
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    ' This is a writable Integer location. A write through the setter sets
                    ' execScr.CmdTimeout at once, so a later read in the same run sees it.
                    Return dataContext.GetLocation(Of Integer)(New System.Func(Of Integer)(AddressOf dataContext.ValueType___Expr9Get), New System.Action(Of Integer)(AddressOf dataContext.ValueType___Expr9Set))
                ' Even ids from 10 to 14 return plain values, while 11 and 13 return Integer and
                ' String locations. Whether an id reads or assigns is fixed by the case, not by
                ' anything in the arguments.
                Case 10
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr10Get()
                Case 11
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    Return dataContext.GetLocation(Of Integer)(New System.Func(Of Integer)(AddressOf dataContext.ValueType___Expr11Get), New System.Action(Of Integer)(AddressOf dataContext.ValueType___Expr11Set))
                Case 12
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr12Get()
                Case 13
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr13Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr13Set))
                Case 14
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr14Get()
                ' Assigning True or False through the returned Location(Of Boolean) goes to
                ' ValueType___Expr15Set; reading it goes to ValueType___Expr15Get.
                Case 15
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    Return dataContext.GetLocation(Of Boolean)(New System.Func(Of Boolean)(AddressOf dataContext.ValueType___Expr15Get), New System.Action(Of Boolean)(AddressOf dataContext.ValueType___Expr15Set))
                Case 16
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr16Get()
                Case 17
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr17Get()
                Case 18
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr18Get()
                Case 19
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr19Get()
                Case 20
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr20Get()
                Case 21
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr21Get()
                ' Id 22 is the only case that uses the third context family, and it only reads.
                Case 22
                    Dim dataContext As New RunSqlScript_TypedDataContext3_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr22Get()
                Case 23
                    ' Ids 23 to 31 and 33 to 43 use the fourth context family. A writable id there
                    ' must use RunSqlScript_TypedDataContext4 and a read-only id must use its
                    ' ForReadOnly variant, because the ExprN methods for these ids are called on
                    ' those classes.
                    Dim dataContext As New RunSqlScript_TypedDataContext4(locations, True)
                    Return dataContext.GetLocation(Of Boolean)(New System.Func(Of Boolean)(AddressOf dataContext.ValueType___Expr23Get), New System.Action(Of Boolean)(AddressOf dataContext.ValueType___Expr23Set))
                Case 24
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr24Get()
                Case 25
                    Dim dataContext As New RunSqlScript_TypedDataContext4(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr25Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr25Set))
                Case 26
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr26Get()
                Case 27
                    Dim dataContext As New RunSqlScript_TypedDataContext4(locations, True)
                    Return dataContext.GetLocation(Of Integer)(New System.Func(Of Integer)(AddressOf dataContext.ValueType___Expr27Get), New System.Action(Of Integer)(AddressOf dataContext.ValueType___Expr27Set))
                Case 28
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr28Get()
                ' Id 29 yields a second Boolean location in the fourth family, backed by the
                ' Expr29 getter and setter.
                Case 29
                    Dim dataContext As New RunSqlScript_TypedDataContext4(locations, True)
                    Return dataContext.GetLocation(Of Boolean)(New System.Func(Of Boolean)(AddressOf dataContext.ValueType___Expr29Get), New System.Action(Of Boolean)(AddressOf dataContext.ValueType___Expr29Set))
                Case 30
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr30Get()
                Case 31
                    Dim dataContext As New RunSqlScript_TypedDataContext4(locations, True)
                    ' This is a writable TimeSpan location, so whatever assigns it replaces the
                    ' stored start time rather than a copy.
                    Return dataContext.GetLocation(Of System.TimeSpan)(New System.Func(Of System.TimeSpan)(AddressOf dataContext.ValueType___Expr31Get), New System.Action(Of System.TimeSpan)(AddressOf dataContext.ValueType___Expr31Set))
                ' Id 32 is the only case on the fifth family; it sits between two runs of
                ' fourth-family ids, so the family cannot be inferred from the id's position in
                ' the range.
                Case 32
                    Dim dataContext As New RunSqlScript_TypedDataContext5_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr32Get()
                ' Ids 33 and 34 return to the fourth family, read-only.
                Case 33
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr33Get()
                Case 34
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr34Get()
                Case 35
                    Dim dataContext As New RunSqlScript_TypedDataContext4(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr35Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr35Set))
                Case 36
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr36Get()
                Case 37
                    ' Integer location for id 37. A write replaces the value through
                    ' ValueType___Expr37Set, and the next read through the same location calls
                    ' ValueType___Expr37Get.
                    Dim dataContext As New RunSqlScript_TypedDataContext4(locations, True)
                    Return dataContext.GetLocation(Of Integer)(New System.Func(Of Integer)(AddressOf dataContext.ValueType___Expr37Get), New System.Action(Of Integer)(AddressOf dataContext.ValueType___Expr37Set))
                Case 38
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr38Get()
                Case 39
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr39Get()
                Case 40
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr40Get()
                Case 41
                    Dim dataContext As New RunSqlScript_TypedDataContext4(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr41Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr41Set))
                Case 42
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr42Get()
                Case 43
                    Dim dataContext As New RunSqlScript_TypedDataContext4_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr43Get()
                Case 44
                    ' From id 44 to the end, every case again uses the second family, the same one
                    ' as ids 0 to 21.
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr44Get()
                Case 45
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr45Get()
                Case 46
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr46Get()
                Case 47
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr47Get()
                Case 48
                    ' For id 48 a writable String location is returned, using the Expr48 getter
                    ' and setter pair on a new second-family context.
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr48Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr48Set))
                Case 49
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr49Get()
                Case 50
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr50Get()
                Case 51
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr51Get()
                Case 52
                    ' Ids 52 and 56 follow the same pattern as 48: writable String locations in
                    ' the second family, each with its own getter and setter pair.
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr52Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr52Set))
                Case 53
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr53Get()
                Case 54
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr54Get()
                Case 55
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr55Get()
                Case 56
                    Dim dataContext As New RunSqlScript_TypedDataContext2(locations, True)
                    Return dataContext.GetLocation(Of String)(New System.Func(Of String)(AddressOf dataContext.ValueType___Expr56Get), New System.Action(Of String)(AddressOf dataContext.ValueType___Expr56Set))
                Case 57
                    ' Id 57 is the highest id handled; it returns the value of
                    ' ValueType___Expr57Get from a read-only second-family context.
                    Dim dataContext As New RunSqlScript_TypedDataContext2_ForReadOnly(locations, True)
                    Return dataContext.ValueType___Expr57Get()
            End Select
            ' There is no Case Else, so any id below 0 or above 57 reaches this line. The caller
            ' gets Nothing instead of an exception, and a missing case looks the same as an
            ' expression that evaluated to Nothing.
            Return Nothing
        End Function


End Class
