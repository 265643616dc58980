' Stand-in for Microsoft.Data.ConnectionUI (the Visual Studio data connection dialog), which no
' registry serves: a small WinForms dialog with the data sources and their providers, a
' connection-string field and OK/Cancel.
Imports System.Windows.Forms

Namespace Global.Microsoft.Data.ConnectionUI

    Public NotInheritable Class DataProvider
        Public Shared ReadOnly SqlDataProvider As New DataProvider("System.Data.SqlClient", ".NET Framework-Datenanbieter für SQL Server")
        Public Shared ReadOnly OleDBDataProvider As New DataProvider("System.Data.OleDb", ".NET Framework-Datenanbieter für OLE DB")
        Public Shared ReadOnly OdbcDataProvider As New DataProvider("System.Data.Odbc", ".NET Framework-Datenanbieter für ODBC")

        Private Sub New(name As String, displayName As String)
            Me.Name = name
            Me.DisplayName = displayName
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property DisplayName As String

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function
    End Class

    Public NotInheritable Class DataSource
        Public Shared ReadOnly SqlDataSource As New DataSource("MicrosoftSqlServer", "Microsoft SQL Server", DataProvider.SqlDataProvider, DataProvider.OleDBDataProvider)
        Public Shared ReadOnly OdbcDataSource As New DataSource("MicrosoftOdbcDsn", "Microsoft ODBC-Datenquelle", DataProvider.OdbcDataProvider)

        Private Sub New(name As String, displayName As String, ParamArray providers() As DataProvider)
            Me.Name = name
            Me.DisplayName = displayName
            Me.Providers = providers.ToList()
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property DisplayName As String

        Public ReadOnly Property Providers As List(Of DataProvider)

        Public ReadOnly Property DefaultProvider As DataProvider
            Get
                Return Providers(0)
            End Get
        End Property

        ''' <summary>
        ''' Adds only SQL Server and ODBC, whereas the library's method also registers its other
        ''' standard sources, such as Microsoft Access and Oracle.
        ''' </summary>
        Public Shared Sub AddStandardDataSources(dialog As DataConnectionDialog)
            dialog.DataSources.Add(SqlDataSource)
            dialog.DataSources.Add(OdbcDataSource)
        End Sub

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function
    End Class

    Public Class DataConnectionDialog
        Inherits Form

        Private ReadOnly cboSource As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}
        Private ReadOnly cboProvider As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}
        ''' <summary>
        ''' The connection string is typed here as raw text, whereas the library's dialog shows
        ''' provider-specific fields for server, sign-in and database and builds the string from
        ''' them.
        ''' </summary>
        Private ReadOnly txtConnectionString As New TextBox With {.Dock = DockStyle.Fill}

        Public Sub New()
            Text = "Verbindung auswählen"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Drawing.Size(520, 150)
            Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 4, .Padding = New Padding(8)}
            layout.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            layout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            layout.Controls.Add(New Label With {.Text = "Datenquelle:", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 0)
            layout.Controls.Add(cboSource, 1, 0)
            layout.Controls.Add(New Label With {.Text = "Datenanbieter:", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 1)
            layout.Controls.Add(cboProvider, 1, 1)
            layout.Controls.Add(New Label With {.Text = "Verbindungszeichenfolge:", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 2)
            layout.Controls.Add(txtConnectionString, 1, 2)
            Dim buttons As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .Dock = DockStyle.Fill}
            Dim cmdCancel As New Button With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel, .Name = "cmdCancel"}
            Dim cmdOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Name = "cmdOk"}
            buttons.Controls.Add(cmdCancel)
            buttons.Controls.Add(cmdOk)
            layout.Controls.Add(buttons, 0, 3)
            layout.SetColumnSpan(buttons, 2)
            Controls.Add(layout)
            AcceptButton = cmdOk
            CancelButton = cmdCancel
            AddHandler cboSource.SelectedIndexChanged, Sub() ShowProviders()
        End Sub

        Public ReadOnly Property DataSources As New List(Of DataSource)

        Public Property SelectedDataSource As DataSource
            Get
                Return TryCast(cboSource.SelectedItem, DataSource)
            End Get
            Set(value As DataSource)
                If Not cboSource.Items.Contains(value) Then cboSource.Items.AddRange(DataSources.Where(Function(s) Not cboSource.Items.Contains(s)).ToArray())
                cboSource.SelectedItem = value
            End Set
        End Property

        Public Property SelectedDataProvider As DataProvider
            Get
                Return TryCast(cboProvider.SelectedItem, DataProvider)
            End Get
            Set(value As DataProvider)
                cboProvider.SelectedItem = value
            End Set
        End Property

        Public Property ConnectionString As String
            Get
                Return txtConnectionString.Text
            End Get
            Set(value As String)
                txtConnectionString.Text = value
            End Set
        End Property

        Private Sub ShowProviders()
            cboProvider.Items.Clear()
            If SelectedDataSource Is Nothing Then Return
            cboProvider.Items.AddRange(SelectedDataSource.Providers.ToArray())
            cboProvider.SelectedItem = SelectedDataSource.DefaultProvider
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            If cboSource.Items.Count = 0 Then cboSource.Items.AddRange(DataSources.ToArray())
            If cboSource.SelectedItem Is Nothing AndAlso cboSource.Items.Count > 0 Then cboSource.SelectedIndex = 0
            MyBase.OnLoad(e)
        End Sub

        Public Overloads Shared Function Show(dialog As DataConnectionDialog) As DialogResult
            Return dialog.ShowDialog()
        End Function
    End Class

End Namespace
