Imports System.Runtime.CompilerServices
Imports Entity.DBShema
Imports Ixtelix.Data.Info

Namespace SqlScriptGenerator

    ''' <summary>The T-SQL that creates the foreign keys of the relations.</summary>
    Public Module RelationExtensions

        ''' <summary>Adds each relation's foreign key, checking the existing rows unless relNoCheck.</summary>
        <Extension>
        Public Function SqlCreateRelations(relations As Relations, dbAppType As DBAppType, relNoCheck As Boolean) As String
            Dim check As String = If(relNoCheck, "WITH NOCHECK", "WITH CHECK")
            Return String.Join(vbCrLf, relations.Select(Function(r) $"ALTER TABLE {Quote(r.ChildTable)} {check} ADD CONSTRAINT {Quote(r.Name)} FOREIGN KEY ({QuoteList(r.ChildColumns)}) REFERENCES {Quote(r.ParentTable)} ({QuoteList(r.ParentColumns)})"))
        End Function

        Private Function QuoteList(names As IEnumerable(Of String)) As String
            Return String.Join(", ", names.Select(Function(n) Quote(n)))
        End Function

    End Module

    ''' <summary>The T-SQL that removes the foreign keys of the relations from the database.</summary>
    Public Module DatabaseExtensions

        ''' <summary>Drops each relation's foreign key that exists.</summary>
        <Extension>
        Public Function SqlDropRelations(relations As Relations, dbInfo As DatabaseInfo) As String
            Return String.Join(vbCrLf, relations.Select(Function(r) $"IF OBJECT_ID({Literal(Quote(r.Name))}, N'F') IS NOT NULL ALTER TABLE {Quote(r.ChildTable)} DROP CONSTRAINT {Quote(r.Name)}"))
        End Function

    End Module

End Namespace
