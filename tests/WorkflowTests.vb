Imports System.Activities

''' <summary>The start, end and cancel branches of Workflow1, run the way Main runs it.</summary>
Public Class WorkflowTests

    ''' <summary>
    ''' Workflow1 runs synchronously with the parameters as its Params argument; Record.Exception
    ''' hands back what it throws, or Nothing, so a test can check the type.
    ''' </summary>
    Private Shared Function RunWorkflow(params As Parameters) As Exception
        Return Record.Exception(Sub() WorkflowInvoker.Invoke(New Workflow1, New Dictionary(Of String, Object) From {{"Params", params}}))
    End Function

    <Fact>
    Public Sub InvalidParametersOrAFailingConnectionCancelTheRunAfterLoggingIt()
        Using run As New ProgramRun
            Dim invalid As New Parameters With {.DBShemaFilePath = run.FilePath("Shop.dbdf"), .Provider = "foo", .LogFilePath = run.FilePath("invalid.log")}
            invalid.EndEdit()
            Assert.True(invalid.HasErrors)
            ' Invalid parameters terminate the workflow after the parameter list, start and end
            ' are logged, but before any schema check.
            Assert.IsType(Of WorkflowTerminatedException)(RunWorkflow(invalid))
            Dim log As String = run.ReadLog("invalid.log")
            Assert.Contains("Folgende Parameter-Einstellungen wurden verwendet:", log)
            Assert.Contains("Start: ", log)
            Assert.Contains("Ende: ", log)
            Assert.DoesNotContain("Schemaprüfung", log)

            ' A sql provider with trusted login to server srv leads to the connection error
            ' branch, which still logs the end line.
            Dim noDatabase As New Parameters With {.DBShemaFilePath = run.FilePath("Shop.dbdf"), .Provider = "sql", .SqlServer = "srv", .Trusted = True, .LogFilePath = run.FilePath("connection.log")}
            Assert.IsType(Of WorkflowTerminatedException)(RunWorkflow(noDatabase))
            log = run.ReadLog("connection.log")
            Assert.Contains("Es ist ein Fehler beim herstellen der Datenbankverbindung aufgetreten:", log)
            Assert.Contains("Ende: ", log)
        End Using
    End Sub

End Class
