' Shows the standard data connection dialog so the user can build or edit a connection string.
' Each overload returns True only when the user confirms with OK, and sets the connection string
' to Nothing on cancel. One overload preselects the dialog by ProviderName and maps the chosen
' provider back to it. Another preselects by data source and provider names and returns the chosen
' names. The shortest overload delegates to the ProviderName overload, starting from ADO_SQL.
Imports System.Linq
Imports Ixtelix.Data.Core

Public Module ConnDlgHelper
    Public Function TryGetDataConnectionStringFromUser(ByRef outConnectionString As String) As Boolean
        ' Starting from ADO_SQL opens the dialog on the SQL Server source and provider. The
        ' provider the user picks is discarded.
        Dim dummy As ProviderName = ProviderName.ADO_SQL
        Return TryGetDataConnectionStringFromUser(dummy, outConnectionString)
    End Function

    Public Function TryGetDataConnectionStringFromUser(ByRef provider As ProviderName, ByRef outConnectionString As String) As Boolean
        Using dialog As New Microsoft.Data.ConnectionUI.DataConnectionDialog()
            Microsoft.Data.ConnectionUI.DataSource.AddStandardDataSources(dialog)
            ' ADO_OLEDB still opens on the SQL Server data source, only with the OLE DB provider.
            ' Any other value, including ADO_SQL, uses the SQL provider.
            Select Case provider
                Case ProviderName.ADO_ODBC
                    dialog.SelectedDataSource = Microsoft.Data.ConnectionUI.DataSource.OdbcDataSource
                    dialog.SelectedDataProvider = Microsoft.Data.ConnectionUI.DataProvider.OdbcDataProvider
                Case ProviderName.ADO_OLEDB
                    dialog.SelectedDataSource = Microsoft.Data.ConnectionUI.DataSource.SqlDataSource
                    dialog.SelectedDataProvider = Microsoft.Data.ConnectionUI.DataProvider.OleDBDataProvider
                Case Else
                    dialog.SelectedDataSource = Microsoft.Data.ConnectionUI.DataSource.SqlDataSource
                    dialog.SelectedDataProvider = Microsoft.Data.ConnectionUI.DataProvider.SqlDataProvider
            End Select

            dialog.ConnectionString = outConnectionString
            If Microsoft.Data.ConnectionUI.DataConnectionDialog.Show(dialog) = DialogResult.OK Then
                outConnectionString = dialog.ConnectionString
                ' This compares against the library's shared provider instances. Any provider
                ' other than ODBC or OLE DB is reported back as ADO_SQL.
                If dialog.SelectedDataProvider Is Microsoft.Data.ConnectionUI.DataProvider.OdbcDataProvider Then
                    provider = ProviderName.ADO_ODBC
                ElseIf dialog.SelectedDataProvider Is Microsoft.Data.ConnectionUI.DataProvider.OleDBDataProvider Then
                    provider = ProviderName.ADO_OLEDB
                Else
                    provider = ProviderName.ADO_SQL
                End If

                Return True
            Else
                'Not set
                outConnectionString = Nothing
                Return False
            End If
        End Using
    End Function

    Public Function TryGetDataConnectionStringFromUser(ByRef outConnectionString As String, ByRef selectedDataSourceName As String, ByRef selectedProviderName As String) As Boolean
        Using dialog As New Microsoft.Data.ConnectionUI.DataConnectionDialog()
            Microsoft.Data.ConnectionUI.DataSource.AddStandardDataSources(dialog)

            Dim dataSourceObj As Microsoft.Data.ConnectionUI.DataSource
            Dim dataSourceName As String = selectedDataSourceName
            ' Names match case-insensitively. If no data source matches, nothing is preselected
            ' and the incoming connection string is not handed to the dialog either.
            dataSourceObj = dialog.DataSources.Where(Function(itm) String.Equals(itm.Name, dataSourceName, StringComparison.CurrentCultureIgnoreCase)).FirstOrDefault()
            If dataSourceObj IsNot Nothing Then
                dialog.SelectedDataSource = dataSourceObj

                Dim providerObj As Microsoft.Data.ConnectionUI.DataProvider
                Dim providerName As String = selectedProviderName
                providerObj = dataSourceObj.Providers.Where(Function(itm) String.Equals(itm.Name, providerName, StringComparison.CurrentCultureIgnoreCase)).FirstOrDefault()
                If providerObj IsNot Nothing Then
                    dialog.SelectedDataProvider = providerObj
                Else
                    ' An unknown provider name falls back to the data source's default provider.
                    dialog.SelectedDataProvider = dataSourceObj.DefaultProvider
                End If

                dialog.ConnectionString = outConnectionString
            End If

            If Microsoft.Data.ConnectionUI.DataConnectionDialog.Show(dialog) = DialogResult.OK Then
                outConnectionString = dialog.ConnectionString
                ' On OK both names are overwritten with the final choice, so they can be stored
                ' and passed back on the next call.
                selectedDataSourceName = dialog.SelectedDataSource.Name
                selectedProviderName = dialog.SelectedDataProvider.Name

                Return True
            Else
                'Not set
                outConnectionString = Nothing
                Return False
            End If
        End Using
    End Function
End Module
