Imports System.Activities
Imports Entity.DBShema
Imports DBMigration.SqlScriptGenerator

<System.Runtime.InteropServices.ComVisible(False)>
Partial Public Class CheckDBShema
    Inherits Activity

    ''' <summary>
    ''' Holds only the argument binding, not a DBVersion; the actual value is read through an
    ''' activity context at run time.
    ''' </summary>
    Private _NewVersion As InArgument(Of DBVersion)

    Private _OldVersion As InArgument(Of DBVersion)

    Private _Params As InArgument(Of Parameters)

    ''' <summary>
    ''' Four-parameter callback a host can plug in; it is not an argument binding, and leaving it
    ''' unset keeps the property at Nothing.
    ''' </summary>
    Private _Log As ActivityAction(Of Integer, String, Table, Table)

    ''' <summary>
    ''' The output fields below stay Nothing unless the caller binds a location, and an unbound
    ''' output is simply not returned.
    ''' </summary>
    Private _CountNoChanges As OutArgument(Of Integer)

    Private _CountChanges As OutArgument(Of Integer)

    Private _CountMissing As OutArgument(Of Integer)

    Private _TableStructureChanged As OutArgument(Of Boolean)

    ''' <summary>
    ''' The two DiffInfo outputs share one type but are separate bindings, so a caller may bind
    ''' either one alone.
    ''' </summary>
    Private _PrimaryKeyStatus As OutArgument(Of DiffInfo)

    Private _UniqueKeyStatus As OutArgument(Of DiffInfo)

    ''' <summary>
    ''' Because of RequiredArgument, workflow validation reports an error if no binding or
    ''' expression is supplied here.
    ''' </summary>
    <RequiredArgument()>
    Public Property NewVersion() As InArgument(Of DBVersion)
        Get
            Return Me._NewVersion
        End Get
        Set(value As InArgument(Of DBVersion))
            Me._NewVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Has no RequiredArgument, unlike NewVersion and Params, so validation lets it stay unbound.
    ''' </summary>
    Public Property OldVersion() As InArgument(Of DBVersion)
        Get
            Return Me._OldVersion
        End Get
        Set(value As InArgument(Of DBVersion))
            Me._OldVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Required like NewVersion, so the activity cannot pass validation without a Parameters
    ''' binding.
    ''' </summary>
    <RequiredArgument()>
    Public Property Params() As InArgument(Of Parameters)
        Get
            Return Me._Params
        End Get
        Set(value As InArgument(Of Parameters))
            Me._Params = value
        End Set
    End Property

    ''' <summary>
    ''' Typed Integer, String, Table, Table; a handler assigned here must declare those four
    ''' parameters in that order.
    ''' </summary>
    Public Property Log() As ActivityAction(Of Integer, String, Table, Table)
        Get
            Return Me._Log
        End Get
        Set(value As ActivityAction(Of Integer, String, Table, Table))
            Me._Log = value
        End Set
    End Property

    Public Property CountNoChanges() As OutArgument(Of Integer)
        Get
            Return Me._CountNoChanges
        End Get
        Set(value As OutArgument(Of Integer))
            Me._CountNoChanges = value
        End Set
    End Property

    Public Property CountChanges() As OutArgument(Of Integer)
        Get
            Return Me._CountChanges
        End Get
        Set(value As OutArgument(Of Integer))
            Me._CountChanges = value
        End Set
    End Property

    Public Property CountMissing() As OutArgument(Of Integer)
        Get
            Return Me._CountMissing
        End Get
        Set(value As OutArgument(Of Integer))
            Me._CountMissing = value
        End Set
    End Property

    ''' <summary>
    ''' A Boolean output, unlike the three Integer counts above it.
    ''' </summary>
    Public Property TableStructureChanged() As OutArgument(Of Boolean)
        Get
            Return Me._TableStructureChanged
        End Get
        Set(value As OutArgument(Of Boolean))
            Me._TableStructureChanged = value
        End Set
    End Property

    Public Property PrimaryKeyStatus() As OutArgument(Of DiffInfo)
        Get
            Return Me._PrimaryKeyStatus
        End Get
        Set(value As OutArgument(Of DiffInfo))
            Me._PrimaryKeyStatus = value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces the binding object outright, with no null check, as every setter in this
    ''' class does.
    ''' </summary>
    Public Property UniqueKeyStatus() As OutArgument(Of DiffInfo)
        Get
            Return Me._UniqueKeyStatus
        End Get
        Set(value As OutArgument(Of DiffInfo))
            Me._UniqueKeyStatus = value
        End Set
    End Property

End Class
