' Lets the user edit the run settings of a database migration. A Parameters object is held in
' ParametersBindingSource, and the user picks schema, SQL-script, log and batch file paths plus a
' provider and connection string, then closes with OK or Cancel. Each browse handler starts from
' the last choice kept in My.Settings, saves a new choice there only on OK, and writes it into a
' text box. The batch and repair-script buttons read their values back through Parameters, so that
' property needs an instance before those buttons are used.
Imports System.ComponentModel
Imports System.IO
Imports Ixtelix.Data.Core
Imports Ixtelix.Data.Info
Imports Ixtelix.Core.Extensions
Imports Entity.DBShema
Imports System.Text

''' <summary>
''' Makes Parameters the designer's default binding target and ParametersChanged the default event.
''' </summary>
<DefaultBindingProperty("Parameters")>
<DefaultEvent("ParametersChanged")>
Public Class ParameterDialog
    ''' <summary>
    ''' Hidden from the property grid and never written into designer code, so it can only be set at
    ''' run time or through data binding.
    ''' </summary>
    <Category("CategoryData")>
    <Browsable(False)>
    <Bindable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Parameters As Parameters
        Get
            ' After a Nothing assignment the data source holds a Type, not an instance, so the
            ' TypeOf test makes the getter return Nothing in that state.
            If Me.ParametersBindingSource.DataSource Is Nothing OrElse
               TypeOf Me.ParametersBindingSource.DataSource IsNot Parameters Then
                Return Nothing
            End If
            Return Me.ParametersBindingSource.DataSource
        End Get
        Set(value As Parameters)
            ' Shared Equals treats two Nothing values as equal, so assigning the current value
            ' again, Nothing included, changes nothing and raises no event.
            If Not Equals(Me.Parameters, value) Then
                If value Is Nothing Then
                    ' Setting the Type instead of Nothing keeps the binding source's property
                    ' list, so bound controls keep their bindings while no instance exists.
                    Me.ParametersBindingSource.DataSource = GetType(Parameters)
                Else
                    Me.ParametersBindingSource.DataSource = value
                End If
                OnParametersChanged()
            End If
        End Set
    End Property


    ''' <summary>
    ''' Only the Enabled state changes here; any user name or password already typed stays in the
    ''' boxes.
    ''' </summary>
    Private Sub chkTrusted_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrusted.CheckedChanged
        If Me.chkTrusted.Checked Then
            Me.txtUserName.Enabled = False
            Me.txtPassword.Enabled = False
        Else
            Me.txtUserName.Enabled = True
            Me.txtPassword.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Settings hold the full last path, so it is split back into a folder and a file name to
    ''' preselect the previous file.
    ''' </summary>
    Private Sub cmdSelectShemaFile_Click(sender As Object, e As EventArgs) Handles cmdSelectShemaFile.Click
        Using ofd As OpenFileDialog = New OpenFileDialog()
            Dim initialDir As String = My.Settings.LastShemaFile
            Dim fileName As String = ""
            ' OrElse stops GetDirectoryName from running on a blank setting; a saved path whose
            ' folder is gone falls back to My Documents with an empty file name.
            If String.IsNullOrWhiteSpace(initialDir) OrElse Not Directory.Exists(Path.GetDirectoryName(initialDir)) Then
                initialDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                ' For example, C:\Work\app.dbdf gives FileName app.dbdf and InitialDirectory
                ' C:\Work.
                fileName = Path.GetFileName(initialDir)
                initialDir = Path.GetDirectoryName(initialDir)
            End If
            With ofd
                .Title = "Schemafile wählen"
                .InitialDirectory = initialDir
                .FileName = fileName
                .Filter = "DB-Shema File (*.dbdf)|*.dbdf"
                ' On Cancel neither the setting nor the text box changes.
                If .ShowDialog(Me) = DialogResult.OK Then
                    My.Settings.LastShemaFile = .FileName
                    My.Settings.Save()
                    Me.txtDBShemaFilePath.Text = .FileName
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' The text box value wins over the saved connection string, which is only used when the box is
    ''' blank.
    ''' </summary>
    Private Sub cmdSelectConnStr_Click(sender As Object, e As EventArgs) Handles cmdSelectConnStr.Click
        Dim provider As ProviderName = My.Settings.Provider
        Dim connStr = Me.txtConnectionString.Text
        If String.IsNullOrWhiteSpace(connStr) Then
            connStr = My.Settings.ConnectionString
        End If
        ' Only on success are the provider and connection string held after the call shown and
        ' saved as the next defaults.
        If ConnDlgHelper.TryGetDataConnectionStringFromUser(provider, connStr) Then
            Me.txtProvider.Text = provider.ToString()
            Me.txtConnectionString.Text = connStr
            My.Settings.Provider = provider
            My.Settings.ConnectionString = connStr
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' The script path controls are enabled only while script creation is checked; an existing path
    ''' stays in the box when unchecked.
    ''' </summary>
    Private Sub chkCreateScript_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreateScript.CheckedChanged
        If Me.chkCreateScript.Checked Then
            Me.txtSqlScriptFilePath.Enabled = True
            Me.cmdSaveSqlScriptAs.Enabled = True
        Else
            Me.txtSqlScriptFilePath.Enabled = False
            Me.cmdSaveSqlScriptAs.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same folder and file split as the schema picker, but the path is kept in LastSqlFile.
    ''' </summary>
    Private Sub cmdSaveSqlScriptAs_Click(sender As Object, e As EventArgs) Handles cmdSaveSqlScriptAs.Click
        Using sfd As SaveFileDialog = New SaveFileDialog()
            Dim initialDir As String = My.Settings.LastSqlFile
            Dim fileName As String = ""
            If String.IsNullOrWhiteSpace(initialDir) OrElse Not Directory.Exists(Path.GetDirectoryName(initialDir)) Then
                initialDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                fileName = Path.GetFileName(initialDir)
                initialDir = Path.GetDirectoryName(initialDir)
            End If
            With sfd
                .Title = "SQL-Script speichern unter"
                .InitialDirectory = initialDir
                .FileName = fileName
                .Filter = "SQL File (*.sql)|*.sql"
                If .ShowDialog(Me) = DialogResult.OK Then
                    My.Settings.LastSqlFile = .FileName
                    My.Settings.Save()
                    Me.txtSqlScriptFilePath.Text = .FileName
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Same folder and file split as the schema picker, kept in LastLogfile.
    ''' </summary>
    Private Sub cmdSelectLogFile_Click(sender As Object, e As EventArgs) Handles cmdSelectLogFile.Click
        Using sfd As SaveFileDialog = New SaveFileDialog()
            Dim initialDir As String = My.Settings.LastLogfile
            Dim fileName As String = ""
            If String.IsNullOrWhiteSpace(initialDir) OrElse Not Directory.Exists(Path.GetDirectoryName(initialDir)) Then
                initialDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                fileName = Path.GetFileName(initialDir)
                initialDir = Path.GetDirectoryName(initialDir)
            End If
            With sfd
                .Title = "Log-File speichern unter"
                .InitialDirectory = initialDir
                .FileName = fileName
                .Filter = "Log File (*.log)|*.log"
                If .ShowDialog(Me) = DialogResult.OK Then
                    My.Settings.LastLogfile = .FileName
                    My.Settings.Save()
                    Me.txtLogFilePath.Text = .FileName
                End If
            End With
        End Using
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        Main.OpenDocumentation()
    End Sub

    ''' <summary>
    ''' Builds a three-line batch file: a REM line, the command line from
    ''' Parameters.CreateCommandLine(True), and a pause.
    ''' </summary>
    Private Sub cmdSaveAsBatch_Click(sender As Object, e As EventArgs) Handles cmdSaveAsBatch.Click
        Using sfd As SaveFileDialog = New SaveFileDialog()
            Dim initialDir As String = My.Settings.LastBatchFile
            Dim fileName As String = ""
            If String.IsNullOrWhiteSpace(initialDir) OrElse Not Directory.Exists(Path.GetDirectoryName(initialDir)) Then
                initialDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                fileName = Path.GetFileName(initialDir)
                initialDir = Path.GetDirectoryName(initialDir)
            End If
            With sfd
                .Title = "Batch-File speichern unter"
                .InitialDirectory = initialDir
                .FileName = fileName
                .Filter = "Batch file (*.bat)|*.bat"
                If .ShowDialog(Me) = DialogResult.OK Then
                    My.Settings.LastBatchFile = .FileName
                    My.Settings.Save()
                    ' False overwrites any existing file, and the file is written in code page 437
                    ' rather than the StreamWriter default.
                    Using sw = New StreamWriter(.FileName, False, Encoding.GetEncoding(437))
                        sw.WriteLine("REM Startet die DB-Migration mit den angegebenen Parametern")
                        sw.WriteLine(Me.Parameters.CreateCommandLine(True))
                        sw.WriteLine("pause Ende...")
                        sw.Close()
                    End Using
                    MessageBox.Show("Batch-File erfolgreich erstellt.", "Script gespeichert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' The caller of ShowDialog reads Cancel from DialogResult.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK is the signal for the caller to start the run with the current Parameters.
    ''' </summary>
    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order: a path is given, the file exists, and a connection string is present.
    ''' The first failure warns and returns before any dialog opens.
    ''' </summary>
    Private Sub cmdCreateRepScr1_Click(sender As Object, e As EventArgs) Handles cmdCreateRepScr1.Click
        If String.IsNullOrWhiteSpace(Me.txtDBShemaFilePath.Text) Then
            MessageBox.Show("Es muss ein DB-Definition-File angegeben weden!", "Kein Pfad angegeben", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtDBShemaFilePath.Focus()
            Return
        End If
        If Not File.Exists(Me.txtDBShemaFilePath.Text) Then
            MessageBox.Show("Die angegebene Datei konnte nicht gefunden weden!", "Datei nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtDBShemaFilePath.Focus()
            Return
        End If
        If String.IsNullOrWhiteSpace(Me.Parameters.GetConnectionString()) Then
            MessageBox.Show("Es muss eine Verbindung zu einer Datenbank angegeben werden!", "Keine Verbindung", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtDBShemaFilePath.Focus()
            Return
        End If
        Using sfd As SaveFileDialog = New SaveFileDialog()
            ' Unlike the other pickers, this setting stores only a folder, so it is checked with
            ' Directory.Exists and the file name is always the fixed default.
            Dim initialDir As String = My.Settings.LastSqlScriptDir
            Dim fileName As String = ""
            If String.IsNullOrWhiteSpace(initialDir) OrElse Not Directory.Exists(initialDir) Then
                initialDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                fileName = "DBRelationDataRepair.sql"
            Else
                fileName = "DBRelationDataRepair.sql"
            End If
            With sfd
                .Title = "SQL-Script-File speichern unter"
                .InitialDirectory = initialDir
                .FileName = fileName
                .Filter = "SQL Files (*.sql)|*.sql"
                If .ShowDialog(Me) = DialogResult.OK Then
                    ' Only the folder of the chosen file is remembered for next time.
                    My.Settings.LastSqlScriptDir = Path.GetDirectoryName(.FileName)
                    My.Settings.Save()
                    ' The generator runs on the UI thread, so the wait cursor is shown for the
                    ' whole call and reset afterwards, also when it fails.
                    Application.UseWaitCursor = True
                    Me.Cursor = Cursors.WaitCursor
                    Try
                        ' If the generator throws, the exception leaves this handler after the
                        ' Finally block, so the success message appears only when the script was
                        ' written.
                        SqlScriptGenerator.DataRepairExtensions.CreateRepairForeignKeyDataScript(
                            New DBDefinitionFile(Me.txtDBShemaFilePath.Text), .FileName, 0,
                            Me.Parameters.ProviderName, Me.Parameters.GetConnectionString(), Me.chkWithCheckStmnt.Checked)
                    Finally
                        Me.Cursor = Me.DefaultCursor
                        Application.UseWaitCursor = False
                    End Try
                    MessageBox.Show("SQL-Relation-Data-Repair-File erfolgreich erstellt.", "Script gespeichert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Raised only by the Parameters setter when the value really changes; derived forms can
    ''' override this to react before or instead of raising the event.
    ''' </summary>
    Protected Overridable Sub OnParametersChanged()
        RaiseEvent ParametersChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Declared as the form's default event, so double-clicking the dialog in the designer wires a
    ''' handler for it.
    ''' </summary>
    Public Event ParametersChanged As EventHandler
End Class
