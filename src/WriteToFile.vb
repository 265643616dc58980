' Workflow activity that appends its Text as one line to the file at FilePath through the shared
' LogFileWriter, doing nothing when the path is blank.
Imports System.Activities

Public NotInheritable Class WriteToFile
    Inherits CodeActivity

    Public Property FilePath As InArgument(Of String)

    Public Property Text As InArgument(Of String)

    Protected Overrides Sub Execute(ByVal context As System.Activities.CodeActivityContext)
        Dim message As String = context.GetValue(Me.Text)
        Dim logfilepath As String = context.GetValue(Me.FilePath)
        If Not String.IsNullOrWhiteSpace(logfilepath) Then
            DBMigration.LogFileWriter.Instance.Write(logfilepath, message)
        End If
    End Sub 'Execute
End Class
