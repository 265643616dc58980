' Workflow activity that compares a table with its previous version for the given database and
' returns True when a schema difference exists, passing the full difference list out through
' SchemaDiffList.
Imports System.Activities
Imports Entity.DBShema
Imports Ixtelix.Data.Info
Imports DBMigration.SqlScriptGenerator

Public NotInheritable Class CheckShemaTable
    Inherits CodeActivity(Of Boolean)

    <RequiredArgument>
    Public Property Table As InArgument(Of Table)

    <RequiredArgument>
    Public Property OldTable As InArgument(Of Table)

    <RequiredArgument>
    Public Property DBInfo As InArgument(Of DatabaseInfo)

    Public Property SchemaDiffList As OutArgument(Of ShemaDiffList)

    Protected Overrides Function Execute(ByVal context As CodeActivityContext) As Boolean
        Dim currentTable As Table = context.GetValue(Me.Table)
        Dim previousTable As Table = context.GetValue(Me.OldTable)
        Dim databaseInfo As DatabaseInfo = context.GetValue(Me.DBInfo)
        ' The database type comes from the same DatabaseInfo, so a null DBInfo throws here.
        Dim diff As ShemaDiffList = CheckSchema.CheckTable(currentTable, previousTable, databaseInfo, databaseInfo.DBAppType)
        context.SetValue(SchemaDiffList, diff)

        ' The result mirrors HasDiff, so a workflow can branch without reading the list.
        Return diff.HasDiff
    End Function

End Class
