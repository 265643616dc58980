' Lazily created singleton that appends lines to text files. One shared lock guards both instance
' creation and writing, so concurrent writers in this process do not interleave their lines.
Imports System.IO
Imports System.Text

Public NotInheritable Class LogFileWriter
    Private Shared _instance As LogFileWriter
    Private Shared _syncObject As New Object

    Private Sub New()

    End Sub

    Public Shared ReadOnly Property Instance As LogFileWriter
        Get
            SyncLock _syncObject
                If _instance Is Nothing Then _instance = New LogFileWriter()
            End SyncLock
            Return _instance
        End Get
    End Property

    Public Sub Write(ByVal fileName As String, ByVal content As String)
        ' A blank file name is ignored rather than raising an error.
        If String.IsNullOrWhiteSpace(fileName) Then Return

        SyncLock _syncObject
            File.AppendAllText(fileName, content & vbCrLf, Encoding.GetEncoding(1252))
        End SyncLock
    End Sub
End Class
