Imports System.Text
Imports Entity.DBShema
Imports Ixtelix.Data.Info

Namespace SqlScriptGenerator

    ''' <summary>One difference between two definitions of a table.</summary>
    Public Class DiffInfo

        Public Sub New(name As String, text As String)
            Me.Name = name
            Me.Text = text
        End Sub

        ''' <summary>The column or key concerned.</summary>
        Public ReadOnly Property Name As String

        Public ReadOnly Property Text As String

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The differences CheckTable found for one table.</summary>
    Public Class ShemaDiffList
        Inherits List(Of DiffInfo)

        ''' <summary>
        ''' Shared by every instance, so text piles up across all CheckTable calls until InfoText is
        ''' assigned again; assigning it replaces the whole buffer.
        ''' </summary>
        Private Shared ReadOnly _info As New StringBuilder

        ''' <summary>The differences of every table checked in this run, for the log.</summary>
        Public Shared Property InfoText As String
            Get
                Return _info.ToString()
            End Get
            Set(value As String)
                ' Clear then Append, so the "&=" in CheckTable reads the whole buffer, adds to it
                ' and writes the result back as the new content.
                _info.Clear().Append(value)
            End Set
        End Property

        Public ReadOnly Property HasDiff As Boolean
            Get
                Return Count > 0
            End Get
        End Property

        ''' <summary>The columns differ.</summary>
        Public Property TableStructureChanged As Boolean

        ''' <summary>The change of the primary key, Nothing when it is unchanged.</summary>
        Public Property PrimaryKeyStatus As DiffInfo

        ''' <summary>The change of the unique keys, Nothing when they are unchanged.</summary>
        Public Property UniqueKeyStatus As DiffInfo
    End Class

    Public Module CheckSchema

        ''' <summary>
        ''' Compares the new definition of a table with the old one: columns, primary key and unique
        ''' keys. What it finds is added to ShemaDiffList.InfoText.
        ''' </summary>
        Public Function CheckTable(newTable As Table, oldTable As Table, dbInfo As DatabaseInfo, dbAppType As DBAppType) As ShemaDiffList
            Dim res As New ShemaDiffList
            ' Columns are paired with their old version by name through GetColumn; when the old
            ' table has no such column the column counts as new and its remaining checks are
            ' skipped.
            For Each col As Column In newTable.Columns
                Dim old As Column = oldTable.GetColumn(col.Name)
                If old Is Nothing Then
                    res.Add(New DiffInfo(col.Name, $"Spalte {col.Name} ist neu ({col.DataType})."))
                    Continue For
                End If
                If Not SameText(col.DataType, old.DataType) Then res.Add(New DiffInfo(col.Name, $"Spalte {col.Name}: Datentyp geändert von {old.DataType} auf {col.DataType}."))
                If col.Nullable <> old.Nullable Then res.Add(New DiffInfo(col.Name, $"Spalte {col.Name}: {If(col.Nullable, "NULL ist jetzt erlaubt", "NULL ist nicht mehr erlaubt")}."))
                If col.Identity <> old.Identity Then res.Add(New DiffInfo(col.Name, $"Spalte {col.Name}: {If(col.Identity, "ist jetzt", "ist keine")} Identity-Spalte{If(col.Identity, "", " mehr")}."))
                ' Nothing and blank defaults compare equal after the fallback to "" and Trim, so
                ' Nothing against "  " yields no difference; the message shows the untrimmed
                ' values, with "(keiner)" for Nothing.
                If If(col.DefaultValue, "").Trim() <> If(old.DefaultValue, "").Trim() Then res.Add(New DiffInfo(col.Name, $"Spalte {col.Name}: Standardwert geändert von {If(old.DefaultValue, "(keiner)")} auf {If(col.DefaultValue, "(keiner)")}."))
            Next
            ' The first loop only walks new columns, so this second pass is what reports columns
            ' present only in the old table.
            For Each old As Column In oldTable.Columns.Where(Function(c) newTable.GetColumn(c.Name) Is Nothing)
                res.Add(New DiffInfo(old.Name, $"Spalte {old.Name} ist entfallen."))
            Next
            ' Taken before any key differences are added, so it reflects column changes only; a
            ' table whose only change is a key keeps it False while HasDiff becomes True.
            res.TableStructureChanged = res.HasDiff

            res.PrimaryKeyStatus = KeyDiff("Primärschlüssel", newTable.PrimaryKey, oldTable.PrimaryKey)
            If res.PrimaryKeyStatus IsNot Nothing Then res.Add(res.PrimaryKeyStatus)

            Dim ukDiffs As New List(Of DiffInfo)
            ' Unique keys are paired by name ignoring case; an unchanged pair gives Nothing, and
            ' RemoveAll below drops those entries.
            For Each uk As Key In newTable.UniqueKeys
                ukDiffs.Add(KeyDiff("Unique Key", uk, FindKey(oldTable.UniqueKeys, uk.Name)))
            Next
            ' Old unique keys with no same-named key in the new table are passed with newKey
            ' Nothing, which KeyDiff reports as dropped.
            For Each uk As Key In oldTable.UniqueKeys.Where(Function(k) FindKey(newTable.UniqueKeys, k.Name) Is Nothing)
                ukDiffs.Add(KeyDiff("Unique Key", Nothing, uk))
            Next
            ukDiffs.RemoveAll(Function(d) d Is Nothing)
            res.AddRange(ukDiffs)
            ' One change becomes the status as it is; several are merged, e.g. keys UK_A and UK_B
            ' give Name "UK_A, UK_B" and their two texts joined by a space; with none the status
            ' stays Nothing.
            If ukDiffs.Count = 1 Then
                res.UniqueKeyStatus = ukDiffs(0)
            ElseIf ukDiffs.Count > 1 Then
                res.UniqueKeyStatus = New DiffInfo(String.Join(", ", ukDiffs.Select(Function(d) d.Name)), String.Join(" ", ukDiffs.Select(Function(d) d.Text)))
            End If

            If res.HasDiff Then
                ' Only tables with differences reach the log: a header line with the table name,
                ' then each difference indented four spaces and ended with CRLF.
                ShemaDiffList.InfoText &= $"Tabelle {newTable.Name}:" & vbCrLf & String.Concat(res.Select(Function(d) "    " & d.Text & vbCrLf))
            End If
            Return res
        End Function

        Private Function FindKey(keys As IEnumerable(Of Key), name As String) As Key
            ' First key whose name matches ignoring case, or Nothing when none does.
            Return keys.FirstOrDefault(Function(k) String.Equals(k.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The difference of a key, Nothing when name and columns are the same.</summary>
        Private Function KeyDiff(kind As String, newKey As Key, oldKey As Key) As DiffInfo
            ' Both are Nothing when neither version of the table has a primary key.
            If newKey Is Nothing AndAlso oldKey Is Nothing Then Return Nothing
            If oldKey Is Nothing Then Return New DiffInfo(newKey.Name, $"{kind} {newKey.Name} ({String.Join(", ", newKey.Columns)}) ist neu.")
            If newKey Is Nothing Then Return New DiffInfo(oldKey.Name, $"{kind} {oldKey.Name} ist entfallen.")
            ' Key columns must match in the same order, so reordering them counts as a change.
            ' Because unique keys are paired by name, the name test only decides anything for the
            ' primary key, where a rename with the same columns is still reported.
            If String.Equals(newKey.Name, oldKey.Name, StringComparison.OrdinalIgnoreCase) AndAlso
               newKey.Columns.SequenceEqual(oldKey.Columns, StringComparer.OrdinalIgnoreCase) Then Return Nothing
            Return New DiffInfo(newKey.Name, $"{kind} geändert von {oldKey.Name} ({String.Join(", ", oldKey.Columns)}) auf {newKey.Name} ({String.Join(", ", newKey.Columns)}).")
        End Function

    End Module

End Namespace
