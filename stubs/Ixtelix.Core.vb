' Stand-in for the maker's library Ixtelix.Core (not to be had here): the editable, validating
' base object of the parameters and its error entries, with the members the program calls.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Namespace Global.Ixtelix.Core

    ''' <summary>
    ''' Keeps its property values by name, validates them on EndEdit through Validating and
    ''' collects the errors found, one entry per property (or the object itself).
    ''' </summary>
    Public MustInherit Class EditableObject
        Implements INotifyPropertyChanged, IDataErrorInfo, IEditableObject

        Private ReadOnly _data As New Dictionary(Of String, Object)
        Private ReadOnly _errors As New Dictionary(Of String, ErrorMsg)
        Private _error As String

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Function GetData(Of T)(name As String, defaultValue As T) As T
            Dim value As Object = Nothing
            If _data.TryGetValue(name, value) Then Return CType(value, T)
            Return defaultValue
        End Function

        Protected Sub SetData(Of T)(name As String, value As T)
            Dim old As Object = Nothing
            If _data.TryGetValue(name, old) AndAlso Equals(old, value) Then Return
            _data(name) = value
            OnPropertyChanged(name)
        End Sub

        Protected Overridable Sub OnPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub

        ''' <summary>Checks the values; a failing check calls SetError or SetColumnError.</summary>
        Protected Overridable Function Validating() As Boolean
            Return True
        End Function

        Public Sub BeginEdit() Implements IEditableObject.BeginEdit
        End Sub

        Public Sub EndEdit() Implements IEditableObject.EndEdit
            ClearErrors()
            Validating()
        End Sub

        Public Sub CancelEdit() Implements IEditableObject.CancelEdit
        End Sub

        Private Sub ClearErrors()
            _errors.Clear()
            _error = Nothing
        End Sub

        Protected Sub SetError(errorText As String)
            _error = errorText
        End Sub

        Protected Sub SetColumnError(errorText As String, columnName As String)
            Dim msg As ErrorMsg = Nothing
            If _errors.TryGetValue(columnName, msg) Then
                msg.ErrorMsg &= vbCrLf & errorText
            Else
                _errors.Add(columnName, New ErrorMsg(Me.GetType(), columnName, errorText))
            End If
        End Sub

        <Browsable(False)>
        Public ReadOnly Property HasErrors As Boolean
            Get
                Return _errors.Count > 0 OrElse Not String.IsNullOrEmpty(_error)
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property ErrorMsgs As Dictionary(Of String, ErrorMsg)
            Get
                Return _errors
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property [Error] As String Implements IDataErrorInfo.Error
            Get
                Return _error
            End Get
        End Property

        Default Public ReadOnly Property Item(columnName As String) As String Implements IDataErrorInfo.Item
            Get
                Dim msg As ErrorMsg = Nothing
                If _errors.TryGetValue(columnName, msg) Then Return msg.ErrorMsg
                Return ""
            End Get
        End Property
    End Class

    ''' <summary>One property's error text, named by the property's DisplayName.</summary>
    Public Class ErrorMsg
        Private ReadOnly _ownerType As Type

        Public Sub New(ownerType As Type, columnName As String, errorMsg As String)
            _ownerType = ownerType
            Me.ColumnName = columnName
            Me.ErrorMsg = errorMsg
        End Sub

        Public ReadOnly Property ColumnName As String

        Public Property ErrorMsg As String

        Public Function GetDisplayName() As String
            Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(_ownerType)(ColumnName)
            If prop Is Nothing Then Return ColumnName
            Return prop.DisplayName
        End Function
    End Class

End Namespace
