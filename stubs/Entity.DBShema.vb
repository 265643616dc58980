' Stand-in for the maker's schema library Entity.DBShema (not to be had here). It reads the
' schema file (*.dbdf) in a plain XML form, documented with an example in the README:
' a product, its versions with tables (columns, primary and unique keys), versions that are only
' a view of an earlier one, and the relations between the tables.
Imports System.Xml.Linq

Namespace Global.Entity.DBShema

    Public Class DBDefinitionFile

        Public Sub New(fileName As String)
            Dim root As XElement = XDocument.Load(fileName).Root
            Product = CStr(root.Attribute("Product"))
            Versions = New DBVersions(root.Elements("Version").Select(Function(v) New DBVersion(Me, v)))
            Relations = New Relations(root.Elements("Relation").Select(Function(r) New Relation(r)))
        End Sub

        Public ReadOnly Property Product As String

        Public ReadOnly Property Versions As DBVersions

        Public ReadOnly Property Relations As Relations

        ''' <summary>The version with the highest number; its number is -1 when the file has none.</summary>
        Public Function GetLastVersion() As DBVersion
            Dim last As DBVersion = Versions.OrderBy(Function(v) v.Number).LastOrDefault()
            Return If(last, New DBVersion(Me, -1))
        End Function

        ''' <summary>The last version, a view resolved to the version whose tables it shows.</summary>
        Public ReadOnly Property LastVersionWithAllTables As DBVersion
            Get
                Return GetLastVersion().View
            End Get
        End Property
    End Class

    Public Class DBVersions
        Inherits List(Of DBVersion)

        Public Sub New(items As IEnumerable(Of DBVersion))
            MyBase.New(items)
        End Sub

        Public ReadOnly Property ItemByNumber(number As Integer) As DBVersion
            Get
                Return Me.FirstOrDefault(Function(v) v.Number = number)
            End Get
        End Property
    End Class

    Public Class DBVersion
        Private ReadOnly _file As DBDefinitionFile
        Private ReadOnly _viewOf As Integer?
        Private ReadOnly _tables As Tables

        Friend Sub New(file As DBDefinitionFile, number As Integer)
            _file = file
            Me.Number = number
            _tables = New Tables(Enumerable.Empty(Of Table))
        End Sub

        Friend Sub New(file As DBDefinitionFile, element As XElement)
            _file = file
            Number = CInt(element.Attribute("Number"))
            _viewOf = CType(element.Attribute("ViewOf"), Integer?)
            _tables = New Tables(element.Elements("Table").Select(Function(t) New Table(t)))
        End Sub

        Public ReadOnly Property Number As Integer

        Public ReadOnly Property IsView As Boolean
            Get
                Return _viewOf.HasValue
            End Get
        End Property

        ''' <summary>The version whose tables this one shows: itself, or for a view the version it shows.</summary>
        Public ReadOnly Property View As DBVersion
            Get
                If Not IsView Then Return Me
                Dim shown As DBVersion = _file.Versions.ItemByNumber(_viewOf.Value)
                If shown Is Nothing OrElse shown Is Me Then Throw New InvalidOperationException($"Version {Number} zeigt die unbekannte Version {_viewOf.Value}.")
                Return shown.View
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                If IsView Then Return View.Tables
                Return _tables
            End Get
        End Property
    End Class

    Public Class Tables
        Inherits List(Of Table)

        Public Sub New(items As IEnumerable(Of Table))
            MyBase.New(items)
        End Sub

        Public ReadOnly Property ItemByName(name As String) As Table
            Get
                Return Me.FirstOrDefault(Function(t) String.Equals(t.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class Table

        Friend Sub New(element As XElement)
            Name = CStr(element.Attribute("Name"))
            Columns = element.Elements("Column").Select(Function(c) New Column(c)).ToList()
            Dim pk As XElement = element.Element("PrimaryKey")
            If pk IsNot Nothing Then PrimaryKey = New Key(pk)
            UniqueKeys = element.Elements("UniqueKey").Select(Function(k) New Key(k)).ToList()
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property Columns As List(Of Column)

        Public ReadOnly Property PrimaryKey As Key

        Public ReadOnly Property UniqueKeys As List(Of Key)

        Public Function GetColumn(name As String) As Column
            Return Columns.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class Column

        Friend Sub New(element As XElement)
            Name = CStr(element.Attribute("Name"))
            DataType = CStr(element.Attribute("Type"))
            Nullable = If(CType(element.Attribute("Nullable"), Boolean?), True)
            Identity = If(CType(element.Attribute("Identity"), Boolean?), False)
            DefaultValue = CStr(element.Attribute("Default"))
        End Sub

        Public ReadOnly Property Name As String

        ''' <summary>The column's type as the database writes it, e.g. int or nvarchar(100).</summary>
        Public ReadOnly Property DataType As String

        Public ReadOnly Property Nullable As Boolean

        Public ReadOnly Property Identity As Boolean

        ''' <summary>The default value as an SQL expression, or Nothing.</summary>
        Public ReadOnly Property DefaultValue As String
    End Class

    ''' <summary>A primary or unique key: its name and columns.</summary>
    Public Class Key

        Friend Sub New(element As XElement)
            Name = CStr(element.Attribute("Name"))
            Columns = SplitNames(CStr(element.Attribute("Columns")))
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property Columns As List(Of String)

        Friend Shared Function SplitNames(text As String) As List(Of String)
            If text Is Nothing Then Return New List(Of String)
            Return text.Split(","c).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
        End Function
    End Class

    Public Class Relations
        Inherits List(Of Relation)

        Public Sub New(items As IEnumerable(Of Relation))
            MyBase.New(items)
        End Sub
    End Class

    ''' <summary>A foreign key: the child table's columns refer to the parent table's key columns.</summary>
    Public Class Relation

        Friend Sub New(element As XElement)
            Name = CStr(element.Attribute("Name"))
            ChildTable = CStr(element.Attribute("Table"))
            ChildColumns = Key.SplitNames(CStr(element.Attribute("Columns")))
            ParentTable = CStr(element.Attribute("RefTable"))
            ParentColumns = Key.SplitNames(CStr(element.Attribute("RefColumns")))
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property ChildTable As String

        Public ReadOnly Property ChildColumns As List(Of String)

        Public ReadOnly Property ParentTable As String

        Public ReadOnly Property ParentColumns As List(Of String)
    End Class

End Namespace
