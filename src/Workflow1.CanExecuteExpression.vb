Imports System.IO
Imports System.Text
Imports System.Activities
Imports System.ComponentModel
Imports Microsoft.VisualBasic.Activities
Imports System.Activities.Expressions
Partial Public Class Workflow1
    Inherits System.Activities.Activity
    Implements System.ComponentModel.ISupportInitialize
    Implements System.Activities.XamlIntegration.ICompiledExpressionRoot
    
    ''' <summary>
    ''' Maps an expression text from the workflow to the id of its compiled evaluator. Under the
    ''' ICompiledExpressionRoot contract, the runtime later passes this id to InvokeExpression. A
    ''' branch matches only when the text, the reference flag and the location check all agree. The
    ''' first matching branch wins, so the order of the checks decides which id a text receives.
    ''' Browsable(false) and EditorBrowsable(Never) keep the member out of property grids and
    ''' IntelliSense.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Activities", "4.0.0.0"),  _
     System.ComponentModel.BrowsableAttribute(false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function CanExecuteExpression(expressionText As String, isReference As Boolean, locations As System.Collections.Generic.IList(Of System.Activities.LocationReference), ByRef expressionId As Integer) As Boolean Implements System.Activities.XamlIntegration.ICompiledExpressionRoot.CanExecuteExpression
        ' The expression text is compared as one whole string, including the doubled quotes of VB
        ' string literals. An added space or a changed word in the expression no longer finds its
        ' id.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.GetLogText")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' Ids are literal values, not positions in the list. Each id must stay unique, because
            ' InvokeExpression receives only the id and the locations and could not tell two texts
            ' with the same id apart.
            expressionId = 0
            ' Returning right after setting the id is what ends the search. Without it, control
            ' would fall through the remaining branches and reach the closing assignment of -1 and
            ' False, so every match would be reported as a miss.
            Return true
        End If
        ' Value texts such as "Params.LogFilePath" are matched only with isReference False. A
        ' request for the same text as an assignment target passes every branch here and ends with
        ' -1, because no reference branch carries that text.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 1
            Return true
        End If
        ' Date.Now is read anew each time it is evaluated. This branch sits next to the
        ' startDateTime target at id 3, while the Date.Now branch at id 161 sits next to
        ' endDateTime, so each branch stands for its own moment of the run.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Date.Now")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 2
            Return true
        End If
        ' With isReference True the text is the target of an assignment, and the match uses the
        ' writable context instead of its _ForReadOnly variant. Every reference branch in this
        ' method follows that pairing, and every value branch uses a _ForReadOnly context.
        If ((isReference = true)  _
                    AndAlso (expressionText = "startDateTime")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            ' startDateTime is written in the writable context 2 and read by ids 4 and 165. All
            ' three texts must name the same variable of that scope, so renaming it in the
            ' workflow means changing every one of these strings.
            expressionId = 3
            Return true
        End If
        ' The "G" format gives the short date plus the long time of the current culture, so the
        ' log line follows the regional settings of the machine.
        If ((isReference = false)  _
                    AndAlso (expressionText = """Start: "" + startDateTime.ToString(""G"")")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 4
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 5
            Return true
        End If
        ' From here the same texts are matched against context 3, so "Params.LogFilePath" gets a
        ' different id than in context 2. The location check is what tells the scopes apart.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.HasErrors")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            ' Params.HasErrors opens the group of context 3. The error text at id 7 and the log
            ' path at id 8 are read in the same read-only view right after it.
            expressionId = 6
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.ErrText")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 7
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 8
            Return true
        End If
        ' One name gets one id as an assignment target and another id when it is read, as "cancel"
        ' does with ids 9 and 10.
        If ((isReference = true)  _
                    AndAlso (expressionText = "cancel")  _
                    AndAlso Workflow1_TypedDataContext3.Validate(locations, true, 0)) Then
            ' cancel is written at ids 9 and 16 and read at ids 10 and 17, always in context 3 or
            ' its read-only view. The two write-and-read pairs are separate uses of one variable,
            ' each with its own ids.
            expressionId = 9
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "cancel")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 10
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Ende: "" + Date.Now.ToString(""G"")")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            ' The same end-line text appears again at id 18 in context 3 and at id 36 in context
            ' 4. A text shared by several places still gets one id per place and per scope.
            expressionId = 11
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 12
            Return true
        End If
        ' OrElse short-circuits, so TestConnection is not called at all when CreateTables is True.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.CreateTables OrElse Params.TestConnection()")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 13
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.ErrText")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            ' Params.ErrText is read a second time in context 3, after the connection test at id
            ' 13, together with its own log path read at id 15.
            expressionId = 14
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 15
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "cancel")  _
                    AndAlso Workflow1_TypedDataContext3.Validate(locations, true, 0)) Then
            expressionId = 16
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "cancel")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 17
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Ende: "" + Date.Now.ToString(""G"")")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 18
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext3_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 19
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "New DBDefinitionFile(Params.DBShemaFilePath)")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' The schema object built from Params.DBShemaFilePath pairs with the Dbdf target at id
            ' 21. Every later Dbdf text reads that variable, including the relation texts and the
            ' repair call at id 138.
            expressionId = 20
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "Dbdf")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 21
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Dbdf.LastVersionWithAllTables")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' LastVersionWithAllTables is the property that CreateRepairForeignKeyDataScript uses
            ' for version 0, and RepairRelationData always passes 0. The repair at id 138
            ' therefore works on the same version view as this text, which sits next to the
            ' newVersion target at id 23.
            expressionId = 22
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "newVersion")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 23
            Return true
        End If
        ' Version numbers of zero or below fail this test.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.OldDBVerNr > 0")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 24
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Dbdf.Versions.ItemByNumber(Params.OldDBVerNr)")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' The repair code reads an ItemByNumber result through ?.View and throws when that
            ' gives Nothing. Here the IsNot Nothing test at id 27 is listed before the plain .View
            ' read at id 28.
            expressionId = 25
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "oldVersion")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 26
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldVersion IsNot Nothing")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 27
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldVersion.View")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' oldVersion is the target at ids 26, 29, 31 and 33, so it can be assigned up to four
            ' times in context 2. This value reads .View of the item that the lookup at id 25
            ' produced.
            expressionId = 28
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "oldVersion")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 29
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "newVersion")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' newVersion is read here next to the oldVersion target at id 31. The same
            ' read-and-target pair recurs at ids 32 and 33.
            expressionId = 30
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "oldVersion")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 31
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "newVersion")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 32
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "oldVersion")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 33
            Return true
        End If
        ' Context 4 holds the caught exception "ex". The error message, log path and end time
        ' texts listed here match only inside that handler scope.
        If ((isReference = false)  _
                    AndAlso (expressionText = """Error: "" + ex.Message")  _
                    AndAlso Workflow1_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 34
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 35
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Ende: "" + Date.Now.ToString(""G"")")  _
                    AndAlso Workflow1_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 36
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 37
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "ex")  _
                    AndAlso Workflow1_TypedDataContext4_ForReadOnly.Validate(locations, true, 0)) Then
            ' The caught exception itself is read as a plain value here. The log text at id 34
            ' reads only its Message.
            expressionId = 38
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.CheckOnly")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' Params.CheckOnly is read in context 2 before the difference text
            ' ShemaDiffList.InfoText at id 41 and its log path reads.
            expressionId = 39
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 40
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "ShemaDiffList.InfoText")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 41
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 42
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "newVersion")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 43
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "countNoChanges")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            ' Ids 43 to 48 form one group in context 2. It reads newVersion, oldVersion and Params
            ' and writes countNoChanges, countMissing and countChanges, which the summary lines at
            ' ids 170 to 174 print.
            expressionId = 44
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldVersion")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 45
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 46
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "countMissing")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 47
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "countChanges")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 48
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpLog")  _
                    AndAlso Workflow1_TypedDataContext5_ForReadOnly.Validate(locations, true, 0)) Then
            ' tmpLog and its log path are read together in context 5. Context 10 has the same pair
            ' at ids 83 and 84.
            expressionId = 49
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext5_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 50
            Return true
        End If
        ' StrDup(80, "-") yields a line of 80 hyphens, which is written to the log as a separator.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Microsoft.VisualBasic.StrDup(80, ""-"")")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 51
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 52
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 53
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.CreateTables")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 54
            Return true
        End If
        ' Append is False, so the script file is overwritten and never carries statements over
        ' from an earlier run.
        If ((isReference = false)  _
                    AndAlso (expressionText = "New StreamWriter(Params.SqlScriptFilePath, False, Encoding.UTF8)")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 55
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 56
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.NoRelations")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            ' Params.NoRelations is read twice in context 6, here and at id 66. Its ids are listed
            ' just before the relation drop text at id 58 and the relation create text at id 67.
            expressionId = 57
            Return true
        End If
        ' Relations are dropped before the old tables and recreated after the new ones, because a
        ' foreign key blocks dropping or recreating the table it points at.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Dbdf.Relations.SqlDropRelations(Params.DBInfo)")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            ' SqlDropRelations wraps each DROP CONSTRAINT in IF OBJECT_ID(..., N'F') IS NOT NULL,
            ' so the script also runs where some of the foreign keys are absent. With three
            ' relations, String.Join gives three such lines separated by vbCrLf.
            expressionId = 58
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptFile")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 59
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldVersion.Tables.SqlDropTables(Params.DBInfo.DBAppType)")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            ' SqlDropTables gives one IF OBJECT_ID(..., N'U') IS NOT NULL DROP TABLE line for each
            ' table of oldVersion. A table that exists only in newVersion is not named in this
            ' text.
            expressionId = 60
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptFile")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 61
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "newVersion.Tables")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            ' newVersion.Tables is read in context 6, and the per-table texts in context 7 use
            ' itm.
            expressionId = 62
            Return true
        End If
        ' itm matches only in context 7, the scope in which itm is defined, fed from
        ' newVersion.Tables.
        If ((isReference = false)  _
                    AndAlso (expressionText = "itm.SqlCreateTable(True, Params.DBInfo.DBAppType)")  _
                    AndAlso Workflow1_TypedDataContext7_ForReadOnly.Validate(locations, true, 0)) Then
            ' SqlCreateTable gets withKeys True, and ifNotExists keeps its default False. The
            ' CREATE TABLE therefore carries the primary and unique key constraints and no
            ' existence guard, and it fails if the table still exists; the drop text at id 60 is
            ' listed before it.
            expressionId = 63
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptFile")  _
                    AndAlso Workflow1_TypedDataContext7_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 64
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptFile")  _
                    AndAlso Workflow1_TypedDataContext7_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 65
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.NoRelations")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 66
            Return true
        End If
        ' RelNoCheck is passed to SqlCreateRelations. The relation-data repair conditions at ids
        ' 114 and 128 both require it to be off.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Dbdf.Relations.SqlCreateRelations(Params.DBInfo.DBAppType, Params.RelNoCheck)")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            ' RelNoCheck True yields WITH NOCHECK, under which SQL Server adds the key without
            ' testing rows already present. False yields WITH CHECK, under which the ALTER TABLE
            ' fails while any child row lacks its parent row. For example, a relation FK_A from
            ' Child(ParentId) to Parent(Id) gives ALTER TABLE [Child] WITH CHECK ADD CONSTRAINT
            ' [FK_A] FOREIGN KEY ([ParentId]) REFERENCES [Parent] ([Id]).
            expressionId = 67
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptFile")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 68
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptFile")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 69
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext6_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 70
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            ' Context 9 reads the log path and then ShemaDiffList.InfoText at id 72, matching what
            ' context 2 reads at ids 40 and 41.
            expressionId = 71
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "ShemaDiffList.InfoText")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 72
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 73
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "newVersion")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 74
            Return true
        End If
        ' tableStructChanged, UkStatus, PkStatus and the three counters are assigned in context 9.
        ' The counters are also assigned in context 2 (ids 44, 47 and 48), so each scope needs its
        ' own reference branch for them.
        If ((isReference = true)  _
                    AndAlso (expressionText = "tableStructChanged")  _
                    AndAlso Workflow1_TypedDataContext9.Validate(locations, true, 0)) Then
            expressionId = 75
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "UkStatus")  _
                    AndAlso Workflow1_TypedDataContext9.Validate(locations, true, 0)) Then
            expressionId = 76
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "countNoChanges")  _
                    AndAlso Workflow1_TypedDataContext9.Validate(locations, true, 0)) Then
            expressionId = 77
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "oldVersion")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 78
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 79
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "countMissing")  _
                    AndAlso Workflow1_TypedDataContext9.Validate(locations, true, 0)) Then
            expressionId = 80
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "countChanges")  _
                    AndAlso Workflow1_TypedDataContext9.Validate(locations, true, 0)) Then
            expressionId = 81
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "PkStatus")  _
                    AndAlso Workflow1_TypedDataContext9.Validate(locations, true, 0)) Then
            expressionId = 82
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpLog")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 83
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 84
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Status")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            ' Status is read in context 10 together with tmpLog and the log path. Status is not
            ' the UkStatus or PkStatus that context 9 writes.
            expressionId = 85
            Return true
        End If
        ' Each piece of table SQL ends in vbCrLf and is followed by a separate "GO" line, the
        ' batch separator used by SQL Server tools. This lets the create, update and key
        ' statements run as separate batches.
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptText + NewTbl.SqlCreateTable(True, Params.DBInfo.DBAppType) + vbCrLf")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            ' SqlCreateTable ends with ")" and no line break. The vbCrLf added here puts the
            ' following "GO" on a line of its own, and SplitScript in ExecuteSqlScript treats a
            ' line as a batch separator only when its trimmed text is GO.
            expressionId = 86
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "scriptText")  _
                    AndAlso Workflow1_TypedDataContext10.Validate(locations, true, 0)) Then
            ' Each addition to the script is a value text followed by a scriptText target in the
            ' writable context 10. The text grows by reassigning the same variable, so the order
            ' of these pairs is the order of the statements in the script.
            expressionId = 87
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptText + ""GO"" + vbCrLf")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            ' SplitScript matches GO in any letter case and drops it from the command. For
            ' example, "CREATE TABLE [T] (...)" followed by a GO line becomes one command that
            ' holds only the CREATE statement.
            expressionId = 88
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "scriptText")  _
                    AndAlso Workflow1_TypedDataContext10.Validate(locations, true, 0)) Then
            expressionId = 89
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tableStructChanged")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            ' tableStructChanged is written at id 75 in context 9 and read here in context 10,
            ' ahead of the update text at id 91.
            expressionId = 90
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptText + NewTbl.SqlUpdateTable(OldTbl, True, False, Params.DBInfo, Params.DBInfo.DBAppType) + vbCrLf")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            ' SqlUpdateTable gets withDefaults True and dropColumns False, so columns missing from
            ' the new definition stay in the table. When nothing differs it returns "" and only
            ' vbCrLf is added. The blank batch before the next GO is skipped by SplitScript, which
            ' keeps only batches that are not whitespace.
            expressionId = 91
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "scriptText")  _
                    AndAlso Workflow1_TypedDataContext10.Validate(locations, true, 0)) Then
            expressionId = 92
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptText + ""GO"" + vbCrLf")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            ' SqlUpdateTable declares @drop whenever a default is dropped, and SqlUpdatePkAndUk
            ' always declares it. T-SQL allows one DECLARE of a name per batch, and this GO keeps
            ' the two declarations in separate batches.
            expressionId = 93
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "scriptText")  _
                    AndAlso Workflow1_TypedDataContext10.Validate(locations, true, 0)) Then
            expressionId = 94
            Return true
        End If
        ' Primary and unique keys get their own block after the table update, with their own
        ' closing GO line.
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptText + NewTbl.SqlUpdatePkAndUk(Params.DBInfo, Params.DBInfo.DBAppType) + vbCrLf")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            ' SqlUpdatePkAndUk drops every key constraint that sys.key_constraints lists for the
            ' table, unchanged ones included, and then adds the keys of the definition. A table
            ' with no primary key and no unique keys is left without key constraints.
            expressionId = 95
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "scriptText")  _
                    AndAlso Workflow1_TypedDataContext10.Validate(locations, true, 0)) Then
            expressionId = 96
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptText + ""GO"" + vbCrLf")  _
                    AndAlso Workflow1_TypedDataContext10_ForReadOnly.Validate(locations, true, 0)) Then
            ' This closing GO also ends the batch in which @drop was declared, before the text of
            ' the next table can declare it again.
            expressionId = 97
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "scriptText")  _
                    AndAlso Workflow1_TypedDataContext10.Validate(locations, true, 0)) Then
            expressionId = 98
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Microsoft.VisualBasic.StrDup(80, ""-"")")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            ' The separator line is also built in context 9, with its own log path reads at ids
            ' 100 and 101.
            expressionId = 99
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 100
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext9_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 101
            Return true
        End If
        ' The script steps that follow run only when at least one table changed or is missing. For
        ' example, 2 changed and 0 missing gives 2 and passes, while 0 and 0 skips them.
        If ((isReference = false)  _
                    AndAlso (expressionText = "(countChanges + countMissing) > 0")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 102
            Return true
        End If
        ' Append is False here as well, so this script also starts from an empty file.
        If ((isReference = false)  _
                    AndAlso (expressionText = "New StreamWriter(Params.SqlScriptFilePath, False, Encoding.UTF8)")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 103
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 104
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Dbdf.Relations.SqlDropRelations(Params.DBInfo)")  _
                    AndAlso Workflow1_TypedDataContext12_ForReadOnly.Validate(locations, true, 0)) Then
            ' In context 12 the drop text is built again. With an empty Relations collection,
            ' String.Join returns "", and the whitespace test at id 107 then keeps it out of the
            ' script.
            expressionId = 105
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso Workflow1_TypedDataContext12.Validate(locations, true, 0)) Then
            ' tmpText is written in the writable context 12 and read there at ids 107 and 108.
            expressionId = 106
            Return true
        End If
        ' An empty or whitespace-only result from SqlDropRelations adds nothing to the script.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Not String.IsNullOrWhiteSpace(tmpText)")  _
                    AndAlso Workflow1_TypedDataContext12_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 107
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "tmpText")  _
                    AndAlso Workflow1_TypedDataContext12_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 108
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "migScriptFile")  _
                    AndAlso Workflow1_TypedDataContext12_ForReadOnly.Validate(locations, true, 0)) Then
            ' migScriptFile is read twice in context 12, after the tmpText test and read.
            expressionId = 109
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "migScriptFile")  _
                    AndAlso Workflow1_TypedDataContext12_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 110
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "scriptText")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            ' scriptText is read in context 11 and carries the table text that context 10 built
            ' through ids 86 to 98.
            expressionId = 111
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "migScriptFile")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 112
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.NoRelations")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 113
            Return true
        End If
        ' Keep this test consistent with the one at id 128, which differs only by lacking the
        ' CreateScript part.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Not Params.CreateScript AndAlso Params.FixRelationData AndAlso Not Params.RelNoCheck")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            ' AndAlso stops at the first False part, so with CreateScript True the other flags are
            ' not looked at. For example, CreateScript False, FixRelationData True and RelNoCheck
            ' False gives True.
            expressionId = 114
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Dbdf.Relations.SqlCreateRelations(Params.DBInfo.DBAppType, Params.RelNoCheck)")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            ' SqlCreateRelations puts no GO between its lines, so the ALTER TABLE statements of
            ' all relations stay in one batch up to the next GO line.
            expressionId = 115
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "migScriptFile")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 116
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "migScriptFile")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 117
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext11_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 118
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 119
            Return true
        End If
        ' With CreateScript set, the steps guarded by this test do not happen. These steps use
        ' SqlScriptFilePath, CmdTimeout, DBInfo and IsTest, and they assign CommandsCount.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Not Params.CreateScript AndAlso (countChanges + countMissing) > 0")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            ' For example, CreateScript False with 1 changed and 0 missing tables gives True.
            ' CreateScript True gives False whatever the counts are.
            expressionId = 120
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.SqlScriptFilePath")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            ' Params.SqlScriptFilePath is read in context 8. The StreamWriters at ids 55, 103 and
            ' 129 are opened on the same path.
            expressionId = 121
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.CmdTimeout")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 122
            Return true
        End If
        ' CommandsCount is an assignment target here, so it needs the writable context 8.
        If ((isReference = true)  _
                    AndAlso (expressionText = "CommandsCount")  _
                    AndAlso Workflow1_TypedDataContext8.Validate(locations, true, 0)) Then
            expressionId = 123
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.DBInfo")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 124
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.IsTest")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 125
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Argument")  _
                    AndAlso Workflow1_TypedDataContext13_ForReadOnly.Validate(locations, true, 0)) Then
            ' Argument is read in context 13 here and in context 17 at id 154, each time followed
            ' by a log path read.
            expressionId = 126
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext13_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 127
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.FixRelationData AndAlso Not Params.RelNoCheck")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            ' With RelNoCheck False the relations are created WITH CHECK, and SQL Server then
            ' rejects a foreign key while orphan child rows exist. The repair script of
            ' DataRepairExtensions clears the key columns of such rows when all of them are
            ' nullable and deletes the rows otherwise.
            expressionId = 128
            Return true
        End If
        ' Append is True, unlike ids 55 and 103. The relation script is added to the end of the
        ' file written before instead of replacing it.
        If ((isReference = false)  _
                    AndAlso (expressionText = "New StreamWriter(Params.SqlScriptFilePath, True, Encoding.UTF8)")  _
                    AndAlso Workflow1_TypedDataContext15_ForReadOnly.Validate(locations, true, 0)) Then
            ' A StreamWriter opened for appending on a file that already has content does not
            ' write the UTF-8 byte order mark a second time, so the added text follows the earlier
            ' script directly.
            expressionId = 129
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Dbdf.Relations.SqlCreateRelations(Params.DBInfo.DBAppType, Params.RelNoCheck)")  _
                    AndAlso Workflow1_TypedDataContext15_ForReadOnly.Validate(locations, true, 0)) Then
            ' createRelScrText is written in the writable context 15. It is read there at id 132
            ' and in context 14 at id 153.
            expressionId = 130
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "createRelScrText")  _
                    AndAlso Workflow1_TypedDataContext15.Validate(locations, true, 0)) Then
            expressionId = 131
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "createRelScrText")  _
                    AndAlso Workflow1_TypedDataContext15_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 132
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "migScriptFile")  _
                    AndAlso Workflow1_TypedDataContext15_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 133
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "migScriptFile")  _
                    AndAlso Workflow1_TypedDataContext15_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 134
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 135
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Date.Now")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            ' Date.Now in context 14 sits next to the RepStartDate target at id 137. The read at
            ' id 142 sits next to RepEndDate.
            expressionId = 136
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "RepStartDate")  _
                    AndAlso Workflow1_TypedDataContext14.Validate(locations, true, 0)) Then
            expressionId = 137
            Return true
        End If
        ' The connection string is taken from Params.GetConnectionString() at the moment this
        ' expression is evaluated.
        If ((isReference = false)  _
                    AndAlso (expressionText = "Dbdf.RepairRelationData(Params.DBInfo, Params.SqlScrRelRepFilePath, Params.ProviderName, Params.GetConnectionString())")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            ' RepairRelationData overwrites the file at SqlScrRelRepFilePath, splits it at its GO
            ' lines and runs the commands in one transaction, so a failing command undoes every
            ' repair. ExecuteSqlScript opens the DatabaseInfo connection when it is not open and
            ' has no step that closes it.
            expressionId = 138
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "RepRelDataResult")  _
                    AndAlso Workflow1_TypedDataContext14.Validate(locations, true, 0)) Then
            ' RepairRelationData either returns True or throws, so this target receives True
            ' whenever the call returns.
            expressionId = 139
            Return true
        End If
        ' Context 16 is the handler for a failed repair. Its log message puts the exception text
        ' on a new line after the fixed text.
        If ((isReference = false)  _
                    AndAlso (expressionText = """Relationen-Daten reparieren fehlgeschlagen."" + vbCrLf + exception.Message")  _
                    AndAlso Workflow1_TypedDataContext16_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 140
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext16_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 141
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Date.Now")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            ' This Date.Now read uses context 14, not context 16, and it pairs with the RepEndDate
            ' target at id 143.
            expressionId = 142
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "RepEndDate")  _
                    AndAlso Workflow1_TypedDataContext14.Validate(locations, true, 0)) Then
            expressionId = 143
            Return true
        End If
        ' Both ends come from Date.Now, which is local time, so a daylight-saving change during
        ' the repair shifts RepDuration by an hour.
        If ((isReference = false)  _
                    AndAlso (expressionText = "RepEndDate - RepStartDate")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 144
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "RepDuration")  _
                    AndAlso Workflow1_TypedDataContext14.Validate(locations, true, 0)) Then
            ' RepDuration holds the TimeSpan from the subtraction at id 144 and is read by the
            ' text at id 146.
            expressionId = 145
            Return true
        End If
        ' Math.Floor keeps the whole minutes of TotalMinutes, while Seconds and Milliseconds are
        ' the remaining components. For example, 75 min 20.25 s gives "75min 20s 250ms". Hours are not
        ' split out, and N0 adds the culture's group separator, so 1500 minutes prints as "1,500"
        ' in en-US.
        If ((isReference = false)  _
                    AndAlso (expressionText = """Dauer: "" + Math.Floor(RepDuration.TotalMinutes).ToString(""N0"") + ""min "" + RepDuration.Seconds.ToStrin"& _ 
                    "g(""N0"") + ""s "" + RepDuration.Milliseconds.ToString(""N0"") + ""ms""")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            ' A negative RepDuration gives negative parts. For example, minus 30 s has
            ' TotalMinutes -0.5, which Math.Floor turns into -1, and Seconds -30, so the text
            ' reads "Dauer: -1min -30s 0ms".
            expressionId = 146
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 147
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 148
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 149
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.CmdTimeout")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            ' Context 14 reads CmdTimeout, DBInfo, IsTest and createRelScrText. This is the same
            ' set as context 8 at ids 121 to 125, with createRelScrText where context 8 reads
            ' SqlScriptFilePath.
            expressionId = 150
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.DBInfo")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 151
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.IsTest")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 152
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "createRelScrText")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 153
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Argument")  _
                    AndAlso Workflow1_TypedDataContext17_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 154
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext17_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 155
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext14_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 156
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.DBInfo")  _
                    AndAlso Workflow1_TypedDataContext8_ForReadOnly.Validate(locations, true, 0)) Then
            ' Params.DBInfo is read in context 8 again, just before the context 18 group, which
            ' reads DBInfo, the log path and the exception.
            expressionId = 157
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.DBInfo")  _
                    AndAlso Workflow1_TypedDataContext18_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 158
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext18_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 159
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "exception")  _
                    AndAlso Workflow1_TypedDataContext18_ForReadOnly.Validate(locations, true, 0)) Then
            ' The exception is read here as a whole value, while the text at id 140 in context 16
            ' reads only its Message.
            expressionId = 160
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Date.Now")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 161
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "endDateTime")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 162
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Ende: "" + endDateTime.ToString(""G"")")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' The end line uses the stored endDateTime, not a fresh Date.Now as at ids 11, 18 and
            ' 36. The time printed and the duration at id 165 therefore rest on the same value.
            expressionId = 163
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 164
            Return true
        End If
        ' duration covers the whole run from startDateTime to endDateTime, and both come from
        ' Date.Now. The same daylight-saving shift as with RepDuration applies.
        If ((isReference = false)  _
                    AndAlso (expressionText = "endDateTime - startDateTime")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' For example, a start at 10:00:00 and an end at 10:02:05.5 give a TimeSpan of 2
            ' minutes and 5.5 seconds.
            expressionId = 165
            Return true
        End If
        If ((isReference = true)  _
                    AndAlso (expressionText = "duration")  _
                    AndAlso Workflow1_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 166
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Microsoft.VisualBasic.StrDup(80, ""-"")")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 167
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 168
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 169
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Anzahl geänderte Tabellen: "" + countChanges.ToString")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' Integer.ToString without a format prints plain digits, so 1500 changed tables
            ' appears as "1500", with no group separator as N0 would add.
            expressionId = 170
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 171
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Anzahl erstellte Tabellen: "" + countMissing.ToString")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 172
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 173
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = """Anzahl Tabellen ohne Änderung: "" + countNoChanges.ToString")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 174
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 175
            Return true
        End If
        ' Same layout as the repair duration at id 146: whole total minutes, then the seconds
        ' and milliseconds components.
        If ((isReference = false)  _
                    AndAlso (expressionText = """Dauer: "" + Math.Floor(duration.TotalMinutes).ToString(""N0"") + ""min "" + duration.Seconds.ToString(""N0"""& _ 
                    ") + ""s "" + duration.Milliseconds.ToString(""N0"") + ""ms""")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' Seconds stays within 0 to 59 and Milliseconds within 0 to 999, so N0 can add a group
            ' separator only to the minutes. For example, 2 minutes 5.007 seconds prints as
            ' "Dauer: 2min 5s 7ms".
            expressionId = 176
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 177
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Microsoft.VisualBasic.StrDup(80, ""-"")")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            ' A second separator line of 80 hyphens follows the summary lines, as the one at id
            ' 167 precedes them.
            expressionId = 178
            Return true
        End If
        If ((isReference = false)  _
                    AndAlso (expressionText = "Params.LogFilePath")  _
                    AndAlso Workflow1_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 179
            Return true
        End If
        ' No branch matched, so expressionId is -1 and False tells the caller that this root has
        ' no compiled form for the text in that scope.
        expressionId = -1
        Return false
    End Function
    
End Class
