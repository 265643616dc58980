' Declares the RunSqlScript activity's workflow arguments: the values a caller binds in, the
' command count it returns, and a string callback for logging.
Imports System.Activities
Imports Ixtelix.Data.Info
Imports Ixtelix.Data.ADODB
Imports Ixtelix.Extensions

Partial Public Class RunSqlScript
    Inherits Activity


#Region " Arguments "
    ''' <summary>
    ''' RequiredArgument makes workflow validation reject the activity when this argument is left
    ''' unbound.
    ''' </summary>
    <RequiredArgument>
    Public Property ScriptFilePath As InArgument(Of String)
    Public Property IsTest As InArgument(Of Boolean)
    Public Property CommandsCount As OutArgument(Of Integer)

    Public Property Log As ActivityAction(Of String)
    <RequiredArgument>
    Public Property DBInfo As InArgument(Of DatabaseInfo)
    Public Property CmdTimeout As InArgument(Of Integer)
    Public Property ScriptText As InArgument(Of String)

#End Region

End Class
