' Adds one input argument, carrying a Parameters value, to the Workflow1 activity through a
' partial class.
Imports System.Activities
Imports System.Activities.Statements
Imports System.Activities.Expressions
Imports System.Activities.Validation
Imports System.Activities.XamlIntegration
Imports Ixtelix.Data.Info
Imports Ixtelix.Data.Core
Imports Ixtelix.Core.HelperMethods
Imports System.Data.SqlClient
Imports System.EventArgs
Imports Ixtelix.Core

Partial Public Class Workflow1
    Inherits Activity
    ''' <summary>
    ''' As an InArgument, its value is supplied per run and read through an activity context.
    ''' </summary>
    Public Property [Params] As InArgument(Of Parameters)
End Class
