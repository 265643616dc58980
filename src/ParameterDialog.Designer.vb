<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParameterDialog
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim lblDBShemaFilePath As System.Windows.Forms.Label
        Dim lblGrpConnection As System.Windows.Forms.Label
        Dim lblSqlServer As System.Windows.Forms.Label
        Dim lblDatabase As System.Windows.Forms.Label
        Dim lblUserName As System.Windows.Forms.Label
        Dim lblPassword As System.Windows.Forms.Label
        Dim lblOr As System.Windows.Forms.Label
        Dim lblConnectionString As System.Windows.Forms.Label
        Dim lblGrpOptions As System.Windows.Forms.Label
        Dim TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        Dim lblTimeout As System.Windows.Forms.Label
        Dim lblLogFilePath As System.Windows.Forms.Label
        Dim lblCommandLine As System.Windows.Forms.Label
        Dim TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ParameterDialog))
        Dim lblProvider As System.Windows.Forms.Label
        Me.txtDBShemaFilePath = New System.Windows.Forms.TextBox()
        Me.ParametersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmdSelectShemaFile = New System.Windows.Forms.Button()
        Me.txtSqlServer = New System.Windows.Forms.TextBox()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.chkTrusted = New System.Windows.Forms.CheckBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtConnectionString = New System.Windows.Forms.TextBox()
        Me.cmdSelectConnStr = New System.Windows.Forms.Button()
        Me.chkCheckDatabaseShema = New System.Windows.Forms.CheckBox()
        Me.chkCheckOnly = New System.Windows.Forms.CheckBox()
        Me.chkCreateTables = New System.Windows.Forms.CheckBox()
        Me.chkNoRelations = New System.Windows.Forms.CheckBox()
        Me.chkRelNoCheck = New System.Windows.Forms.CheckBox()
        Me.chkCreateScript = New System.Windows.Forms.CheckBox()
        Me.txtSqlScriptFilePath = New System.Windows.Forms.TextBox()
        Me.cmdSaveSqlScriptAs = New System.Windows.Forms.Button()
        Me.CmdTimeoutTextBox = New System.Windows.Forms.TextBox()
        Me.chkFixRelationData = New System.Windows.Forms.CheckBox()
        Me.chkIsTest = New System.Windows.Forms.CheckBox()
        Me.chkSilent = New System.Windows.Forms.CheckBox()
        Me.txtLogFilePath = New System.Windows.Forms.TextBox()
        Me.cmdSelectLogFile = New System.Windows.Forms.Button()
        Me.txtCommandLine = New System.Windows.Forms.TextBox()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdSaveAsBatch = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.chkWithCheckStmnt = New System.Windows.Forms.CheckBox()
        Me.cmdCreateRepScr1 = New System.Windows.Forms.Button()
        Me.txtProvider = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        lblDBShemaFilePath = New System.Windows.Forms.Label()
        lblGrpConnection = New System.Windows.Forms.Label()
        lblSqlServer = New System.Windows.Forms.Label()
        lblDatabase = New System.Windows.Forms.Label()
        lblUserName = New System.Windows.Forms.Label()
        lblPassword = New System.Windows.Forms.Label()
        lblOr = New System.Windows.Forms.Label()
        lblConnectionString = New System.Windows.Forms.Label()
        lblGrpOptions = New System.Windows.Forms.Label()
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        lblTimeout = New System.Windows.Forms.Label()
        lblLogFilePath = New System.Windows.Forms.Label()
        lblCommandLine = New System.Windows.Forms.Label()
        TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        lblProvider = New System.Windows.Forms.Label()
        TableLayoutPanel1.SuspendLayout()
        CType(Me.ParametersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel2.SuspendLayout()
        TableLayoutPanel3.SuspendLayout()
        TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(TableLayoutPanel1, "TableLayoutPanel1")
        TableLayoutPanel1.Controls.Add(lblDBShemaFilePath, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.txtDBShemaFilePath, 1, 0)
        TableLayoutPanel1.Controls.Add(Me.cmdSelectShemaFile, 3, 1)
        TableLayoutPanel1.Controls.Add(lblGrpConnection, 0, 2)
        TableLayoutPanel1.Controls.Add(lblSqlServer, 0, 3)
        TableLayoutPanel1.Controls.Add(Me.txtSqlServer, 1, 3)
        TableLayoutPanel1.Controls.Add(lblDatabase, 2, 3)
        TableLayoutPanel1.Controls.Add(Me.txtDatabase, 3, 3)
        TableLayoutPanel1.Controls.Add(Me.chkTrusted, 0, 4)
        TableLayoutPanel1.Controls.Add(lblUserName, 0, 5)
        TableLayoutPanel1.Controls.Add(Me.txtUserName, 1, 5)
        TableLayoutPanel1.Controls.Add(lblPassword, 2, 5)
        TableLayoutPanel1.Controls.Add(Me.txtPassword, 3, 5)
        TableLayoutPanel1.Controls.Add(lblOr, 0, 6)
        TableLayoutPanel1.Controls.Add(lblProvider, 0, 7)
        TableLayoutPanel1.Controls.Add(Me.txtProvider, 1, 7)
        TableLayoutPanel1.Controls.Add(lblConnectionString, 0, 8)
        TableLayoutPanel1.Controls.Add(Me.txtConnectionString, 1, 8)
        TableLayoutPanel1.Controls.Add(Me.cmdSelectConnStr, 3, 9)
        TableLayoutPanel1.Controls.Add(lblGrpOptions, 0, 10)
        TableLayoutPanel1.Controls.Add(TableLayoutPanel2, 0, 11)
        TableLayoutPanel1.Controls.Add(lblLogFilePath, 0, 13)
        TableLayoutPanel1.Controls.Add(Me.txtLogFilePath, 1, 13)
        TableLayoutPanel1.Controls.Add(Me.cmdSelectLogFile, 3, 14)
        TableLayoutPanel1.Controls.Add(lblCommandLine, 0, 16)
        TableLayoutPanel1.Controls.Add(Me.txtCommandLine, 0, 17)
        TableLayoutPanel1.Controls.Add(TableLayoutPanel3, 0, 18)
        TableLayoutPanel1.Controls.Add(TableLayoutPanel4, 0, 19)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblDBShemaFilePath
        '
        resources.ApplyResources(lblDBShemaFilePath, "lblDBShemaFilePath")
        lblDBShemaFilePath.Name = "lblDBShemaFilePath"
        Me.ToolTip1.SetToolTip(lblDBShemaFilePath, resources.GetString("lblDBShemaFilePath.ToolTip"))
        '
        'txtDBShemaFilePath
        '
        resources.ApplyResources(Me.txtDBShemaFilePath, "txtDBShemaFilePath")
        TableLayoutPanel1.SetColumnSpan(Me.txtDBShemaFilePath, 3)
        Me.txtDBShemaFilePath.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "DBShemaFilePath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtDBShemaFilePath.Name = "txtDBShemaFilePath"
        '
        'ParametersBindingSource
        '
        Me.ParametersBindingSource.DataSource = GetType(Parameters)
        '
        'cmdSelectShemaFile
        '
        resources.ApplyResources(Me.cmdSelectShemaFile, "cmdSelectShemaFile")
        Me.cmdSelectShemaFile.Name = "cmdSelectShemaFile"
        Me.cmdSelectShemaFile.UseVisualStyleBackColor = True
        '
        'lblGrpConnection
        '
        resources.ApplyResources(lblGrpConnection, "lblGrpConnection")
        TableLayoutPanel1.SetColumnSpan(lblGrpConnection, 2)
        lblGrpConnection.Name = "lblGrpConnection"
        '
        'lblSqlServer
        '
        resources.ApplyResources(lblSqlServer, "lblSqlServer")
        lblSqlServer.Name = "lblSqlServer"
        Me.ToolTip1.SetToolTip(lblSqlServer, resources.GetString("lblSqlServer.ToolTip"))
        '
        'txtSqlServer
        '
        resources.ApplyResources(Me.txtSqlServer, "txtSqlServer")
        Me.txtSqlServer.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "SqlServer", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtSqlServer.Name = "txtSqlServer"
        '
        'lblDatabase
        '
        resources.ApplyResources(lblDatabase, "lblDatabase")
        lblDatabase.Name = "lblDatabase"
        Me.ToolTip1.SetToolTip(lblDatabase, resources.GetString("lblDatabase.ToolTip"))
        '
        'txtDatabase
        '
        resources.ApplyResources(Me.txtDatabase, "txtDatabase")
        Me.txtDatabase.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "Database", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtDatabase.Name = "txtDatabase"
        '
        'chkTrusted
        '
        resources.ApplyResources(Me.chkTrusted, "chkTrusted")
        Me.chkTrusted.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "Trusted", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkTrusted.Name = "chkTrusted"
        Me.ToolTip1.SetToolTip(Me.chkTrusted, resources.GetString("chkTrusted.ToolTip"))
        Me.chkTrusted.UseVisualStyleBackColor = True
        '
        'lblUserName
        '
        resources.ApplyResources(lblUserName, "lblUserName")
        lblUserName.Name = "lblUserName"
        Me.ToolTip1.SetToolTip(lblUserName, resources.GetString("lblUserName.ToolTip"))
        '
        'txtUserName
        '
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "UserName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtUserName.Name = "txtUserName"
        '
        'lblPassword
        '
        resources.ApplyResources(lblPassword, "lblPassword")
        lblPassword.Name = "lblPassword"
        Me.ToolTip1.SetToolTip(lblPassword, resources.GetString("lblPassword.ToolTip"))
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "Password", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtPassword.Name = "txtPassword"
        '
        'lblOr
        '
        resources.ApplyResources(lblOr, "lblOr")
        lblOr.Name = "lblOr"
        '
        'lblConnectionString
        '
        resources.ApplyResources(lblConnectionString, "lblConnectionString")
        lblConnectionString.Name = "lblConnectionString"
        Me.ToolTip1.SetToolTip(lblConnectionString, resources.GetString("lblConnectionString.ToolTip"))
        '
        'txtConnectionString
        '
        resources.ApplyResources(Me.txtConnectionString, "txtConnectionString")
        TableLayoutPanel1.SetColumnSpan(Me.txtConnectionString, 3)
        Me.txtConnectionString.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "ConnectionString", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtConnectionString.Name = "txtConnectionString"
        '
        'cmdSelectConnStr
        '
        resources.ApplyResources(Me.cmdSelectConnStr, "cmdSelectConnStr")
        Me.cmdSelectConnStr.Name = "cmdSelectConnStr"
        Me.cmdSelectConnStr.UseVisualStyleBackColor = True
        '
        'lblGrpOptions
        '
        resources.ApplyResources(lblGrpOptions, "lblGrpOptions")
        TableLayoutPanel1.SetColumnSpan(lblGrpOptions, 2)
        lblGrpOptions.Name = "lblGrpOptions"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(TableLayoutPanel2, "TableLayoutPanel2")
        TableLayoutPanel1.SetColumnSpan(TableLayoutPanel2, 4)
        TableLayoutPanel2.Controls.Add(Me.chkCheckDatabaseShema, 0, 1)
        TableLayoutPanel2.Controls.Add(Me.chkCheckOnly, 1, 1)
        TableLayoutPanel2.Controls.Add(Me.chkCreateTables, 2, 1)
        TableLayoutPanel2.Controls.Add(Me.chkNoRelations, 3, 1)
        TableLayoutPanel2.Controls.Add(Me.chkRelNoCheck, 4, 1)
        TableLayoutPanel2.Controls.Add(Me.chkCreateScript, 0, 3)
        TableLayoutPanel2.Controls.Add(Me.txtSqlScriptFilePath, 1, 3)
        TableLayoutPanel2.Controls.Add(Me.cmdSaveSqlScriptAs, 4, 4)
        TableLayoutPanel2.Controls.Add(lblTimeout, 0, 5)
        TableLayoutPanel2.Controls.Add(Me.CmdTimeoutTextBox, 1, 5)
        TableLayoutPanel2.Controls.Add(Me.chkFixRelationData, 2, 5)
        TableLayoutPanel2.Controls.Add(Me.chkSilent, 3, 5)
        TableLayoutPanel2.Controls.Add(Me.chkIsTest, 4, 5)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'chkCheckDatabaseShema
        '
        resources.ApplyResources(Me.chkCheckDatabaseShema, "chkCheckDatabaseShema")
        Me.chkCheckDatabaseShema.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "CheckDatabaseShema", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCheckDatabaseShema.Name = "chkCheckDatabaseShema"
        Me.ToolTip1.SetToolTip(Me.chkCheckDatabaseShema, resources.GetString("chkCheckDatabaseShema.ToolTip"))
        Me.chkCheckDatabaseShema.UseVisualStyleBackColor = True
        '
        'chkCheckOnly
        '
        resources.ApplyResources(Me.chkCheckOnly, "chkCheckOnly")
        Me.chkCheckOnly.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "CheckOnly", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCheckOnly.Name = "chkCheckOnly"
        Me.ToolTip1.SetToolTip(Me.chkCheckOnly, resources.GetString("chkCheckOnly.ToolTip"))
        Me.chkCheckOnly.UseVisualStyleBackColor = True
        '
        'chkCreateTables
        '
        resources.ApplyResources(Me.chkCreateTables, "chkCreateTables")
        Me.chkCreateTables.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "CreateTables", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCreateTables.Name = "chkCreateTables"
        Me.ToolTip1.SetToolTip(Me.chkCreateTables, resources.GetString("chkCreateTables.ToolTip"))
        Me.chkCreateTables.UseVisualStyleBackColor = True
        '
        'chkNoRelations
        '
        resources.ApplyResources(Me.chkNoRelations, "chkNoRelations")
        Me.chkNoRelations.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "NoRelations", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkNoRelations.Name = "chkNoRelations"
        Me.ToolTip1.SetToolTip(Me.chkNoRelations, resources.GetString("chkNoRelations.ToolTip"))
        Me.chkNoRelations.UseVisualStyleBackColor = True
        '
        'chkRelNoCheck
        '
        resources.ApplyResources(Me.chkRelNoCheck, "chkRelNoCheck")
        Me.chkRelNoCheck.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "RelNoCheck", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkRelNoCheck.Name = "chkRelNoCheck"
        Me.ToolTip1.SetToolTip(Me.chkRelNoCheck, resources.GetString("chkRelNoCheck.ToolTip"))
        Me.chkRelNoCheck.UseVisualStyleBackColor = True
        '
        'chkCreateScript
        '
        resources.ApplyResources(Me.chkCreateScript, "chkCreateScript")
        Me.chkCreateScript.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "CreateScript", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCreateScript.Name = "chkCreateScript"
        Me.ToolTip1.SetToolTip(Me.chkCreateScript, resources.GetString("chkCreateScript.ToolTip"))
        Me.chkCreateScript.UseVisualStyleBackColor = True
        '
        'txtSqlScriptFilePath
        '
        resources.ApplyResources(Me.txtSqlScriptFilePath, "txtSqlScriptFilePath")
        TableLayoutPanel2.SetColumnSpan(Me.txtSqlScriptFilePath, 4)
        Me.txtSqlScriptFilePath.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "SqlScriptFilePath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtSqlScriptFilePath.Name = "txtSqlScriptFilePath"
        '
        'cmdSaveSqlScriptAs
        '
        resources.ApplyResources(Me.cmdSaveSqlScriptAs, "cmdSaveSqlScriptAs")
        Me.cmdSaveSqlScriptAs.Name = "cmdSaveSqlScriptAs"
        Me.cmdSaveSqlScriptAs.UseVisualStyleBackColor = True
        '
        'lblTimeout
        '
        resources.ApplyResources(lblTimeout, "lblTimeout")
        lblTimeout.Name = "lblTimeout"
        '
        'CmdTimeoutTextBox
        '
        resources.ApplyResources(Me.CmdTimeoutTextBox, "CmdTimeoutTextBox")
        Me.CmdTimeoutTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "CmdTimeout", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CmdTimeoutTextBox.Name = "CmdTimeoutTextBox"
        '
        'chkFixRelationData
        '
        resources.ApplyResources(Me.chkFixRelationData, "chkFixRelationData")
        Me.chkFixRelationData.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "FixRelationData", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkFixRelationData.Name = "chkFixRelationData"
        Me.ToolTip1.SetToolTip(Me.chkFixRelationData, resources.GetString("chkFixRelationData.ToolTip"))
        Me.chkFixRelationData.UseVisualStyleBackColor = True
        '
        'chkIsTest
        '
        resources.ApplyResources(Me.chkIsTest, "chkIsTest")
        Me.chkIsTest.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "IsTest", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkIsTest.Name = "chkIsTest"
        Me.ToolTip1.SetToolTip(Me.chkIsTest, resources.GetString("chkIsTest.ToolTip"))
        Me.chkIsTest.UseVisualStyleBackColor = True
        '
        'chkSilent
        '
        resources.ApplyResources(Me.chkSilent, "chkSilent")
        Me.chkSilent.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ParametersBindingSource, "Silent", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSilent.Name = "chkSilent"
        Me.ToolTip1.SetToolTip(Me.chkSilent, resources.GetString("chkSilent.ToolTip"))
        Me.chkSilent.UseVisualStyleBackColor = True
        '
        'lblLogFilePath
        '
        resources.ApplyResources(lblLogFilePath, "lblLogFilePath")
        lblLogFilePath.Name = "lblLogFilePath"
        Me.ToolTip1.SetToolTip(lblLogFilePath, resources.GetString("lblLogFilePath.ToolTip"))
        '
        'txtLogFilePath
        '
        resources.ApplyResources(Me.txtLogFilePath, "txtLogFilePath")
        TableLayoutPanel1.SetColumnSpan(Me.txtLogFilePath, 3)
        Me.txtLogFilePath.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "LogFilePath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtLogFilePath.Name = "txtLogFilePath"
        '
        'cmdSelectLogFile
        '
        resources.ApplyResources(Me.cmdSelectLogFile, "cmdSelectLogFile")
        Me.cmdSelectLogFile.Name = "cmdSelectLogFile"
        Me.cmdSelectLogFile.UseVisualStyleBackColor = True
        '
        'lblCommandLine
        '
        resources.ApplyResources(lblCommandLine, "lblCommandLine")
        lblCommandLine.Name = "lblCommandLine"
        '
        'txtCommandLine
        '
        TableLayoutPanel1.SetColumnSpan(Me.txtCommandLine, 4)
        Me.txtCommandLine.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "CommandLine", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtCommandLine, "txtCommandLine")
        Me.txtCommandLine.Name = "txtCommandLine"
        Me.txtCommandLine.ReadOnly = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(TableLayoutPanel3, "TableLayoutPanel3")
        TableLayoutPanel1.SetColumnSpan(TableLayoutPanel3, 4)
        TableLayoutPanel3.Controls.Add(Me.cmdHelp, 0, 0)
        TableLayoutPanel3.Controls.Add(Me.cmdSaveAsBatch, 1, 0)
        TableLayoutPanel3.Controls.Add(Me.cmdStart, 3, 0)
        TableLayoutPanel3.Controls.Add(Me.cmdCancel, 4, 0)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'cmdHelp
        '
        resources.ApplyResources(Me.cmdHelp, "cmdHelp")
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdSaveAsBatch
        '
        resources.ApplyResources(Me.cmdSaveAsBatch, "cmdSaveAsBatch")
        Me.cmdSaveAsBatch.Name = "cmdSaveAsBatch"
        Me.cmdSaveAsBatch.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        resources.ApplyResources(Me.cmdStart, "cmdStart")
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(TableLayoutPanel4, "TableLayoutPanel4")
        TableLayoutPanel1.SetColumnSpan(TableLayoutPanel4, 4)
        TableLayoutPanel4.Controls.Add(Me.chkWithCheckStmnt, 0, 0)
        TableLayoutPanel4.Controls.Add(Me.cmdCreateRepScr1, 1, 0)
        TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'chkWithCheckStmnt
        '
        resources.ApplyResources(Me.chkWithCheckStmnt, "chkWithCheckStmnt")
        Me.chkWithCheckStmnt.Checked = True
        Me.chkWithCheckStmnt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWithCheckStmnt.Name = "chkWithCheckStmnt"
        Me.chkWithCheckStmnt.UseVisualStyleBackColor = True
        '
        'cmdCreateRepScr1
        '
        resources.ApplyResources(Me.cmdCreateRepScr1, "cmdCreateRepScr1")
        Me.cmdCreateRepScr1.Name = "cmdCreateRepScr1"
        Me.cmdCreateRepScr1.UseVisualStyleBackColor = True
        '
        'lblProvider
        '
        resources.ApplyResources(lblProvider, "lblProvider")
        lblProvider.Name = "lblProvider"
        '
        'txtProvider
        '
        resources.ApplyResources(Me.txtProvider, "txtProvider")
        Me.txtProvider.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ParametersBindingSource, "Provider", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtProvider.Name = "txtProvider"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Hilfe:"
        '
        'ParameterDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.Controls.Add(TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "ParameterDialog"
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        CType(Me.ParametersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel2.ResumeLayout(False)
        TableLayoutPanel2.PerformLayout()
        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel4.ResumeLayout(False)
        TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents txtConnectionString As TextBox
    Private WithEvents ParametersBindingSource As BindingSource
    Private WithEvents txtPassword As TextBox
    Private WithEvents txtUserName As TextBox
    Private WithEvents txtDatabase As TextBox
    Private WithEvents txtSqlServer As TextBox
    Private WithEvents txtDBShemaFilePath As TextBox
    Private WithEvents txtSqlScriptFilePath As TextBox
    Private WithEvents chkFixRelationData As CheckBox
    Private WithEvents chkRelNoCheck As CheckBox
    Private WithEvents chkNoRelations As CheckBox
    Private WithEvents chkCheckDatabaseShema As CheckBox
    Private WithEvents chkCreateTables As CheckBox
    Private WithEvents chkCheckOnly As CheckBox
    Private WithEvents chkIsTest As CheckBox
    Private WithEvents chkTrusted As CheckBox
    Private WithEvents txtLogFilePath As TextBox
    Private WithEvents chkCreateScript As CheckBox
    Private WithEvents cmdSelectShemaFile As Button
    Private WithEvents cmdSelectConnStr As Button
    Private WithEvents cmdSaveSqlScriptAs As Button
    Private WithEvents cmdSelectLogFile As Button
    Private WithEvents txtCommandLine As TextBox
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdStart As Button
    Private WithEvents cmdSaveAsBatch As Button
    Private WithEvents cmdHelp As Button
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents cmdCreateRepScr1 As Button
    Private WithEvents chkSilent As CheckBox
    Private WithEvents txtProvider As TextBox
    Private WithEvents CmdTimeoutTextBox As TextBox
    Private WithEvents chkWithCheckStmnt As CheckBox
End Class
