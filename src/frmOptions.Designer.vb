Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents pnlLogging As System.Windows.Forms.Panel
    Friend WithEvents pnlMonitoringService As System.Windows.Forms.Panel
    Friend WithEvents txtMonitoringPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnMonitoringPath As System.Windows.Forms.Button
    Friend WithEvents btnOutputPath As System.Windows.Forms.Button
    Friend WithEvents chkIncludeSubDirectories As System.Windows.Forms.CheckBox
    Friend WithEvents btnErrorLogPath As System.Windows.Forms.Button
    Friend WithEvents txtOutputPath As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnProcessingLogPath As System.Windows.Forms.Button
    Friend WithEvents txtErrorLogPath As System.Windows.Forms.TextBox
    Friend WithEvents txtProcessingLogPath As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents chkLogErrors As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkLogProcessing As System.Windows.Forms.CheckBox
    Friend WithEvents errPrvdr As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlDatabaseSettings As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtbatchSeperator As System.Windows.Forms.TextBox
    Friend WithEvents nudCommandTimeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkTimeBatchExecution As System.Windows.Forms.CheckBox
    Friend WithEvents lblCommandTimeOutSeconds As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptions))
        Me.txtOutputPath = New System.Windows.Forms.TextBox
        Me.txtMonitoringPath = New System.Windows.Forms.TextBox
        Me.chkIncludeSubDirectories = New System.Windows.Forms.CheckBox
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.pnlLogging = New System.Windows.Forms.Panel
        Me.btnErrorLogPath = New System.Windows.Forms.Button
        Me.btnProcessingLogPath = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkLogErrors = New System.Windows.Forms.CheckBox
        Me.txtErrorLogPath = New System.Windows.Forms.TextBox
        Me.chkLogProcessing = New System.Windows.Forms.CheckBox
        Me.txtProcessingLogPath = New System.Windows.Forms.TextBox
        Me.pnlMonitoringService = New System.Windows.Forms.Panel
        Me.btnOutputPath = New System.Windows.Forms.Button
        Me.btnMonitoringPath = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.errPrvdr = New System.Windows.Forms.ErrorProvider
        Me.pnlDatabaseSettings = New System.Windows.Forms.Panel
        Me.chkTimeBatchExecution = New System.Windows.Forms.CheckBox
        Me.lblCommandTimeOutSeconds = New System.Windows.Forms.Label
        Me.nudCommandTimeout = New System.Windows.Forms.NumericUpDown
        Me.txtbatchSeperator = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.pnlLogging.SuspendLayout()
        Me.pnlMonitoringService.SuspendLayout()
        Me.pnlDatabaseSettings.SuspendLayout()
        CType(Me.nudCommandTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtOutputPath
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtOutputPath, "Script_Runner\Configuring_Script_Runner\Options\Application_Configuration.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtOutputPath, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtOutputPath.Location = New System.Drawing.Point(112, 64)
        Me.txtOutputPath.Name = "txtOutputPath"
        Me.txtOutputPath.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtOutputPath, True)
        Me.txtOutputPath.Size = New System.Drawing.Size(256, 20)
        Me.txtOutputPath.TabIndex = 4
        Me.txtOutputPath.Text = ""
        Me.ToolTip.SetToolTip(Me.txtOutputPath, "Directory to store the output files from executed files.")
        '
        'txtMonitoringPath
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtMonitoringPath, "Script_Runner\Configuring_Script_Runner\Options\Application_Configuration.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtMonitoringPath, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtMonitoringPath.Location = New System.Drawing.Point(112, 8)
        Me.txtMonitoringPath.Name = "txtMonitoringPath"
        Me.txtMonitoringPath.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtMonitoringPath, True)
        Me.txtMonitoringPath.Size = New System.Drawing.Size(256, 20)
        Me.txtMonitoringPath.TabIndex = 1
        Me.txtMonitoringPath.Text = ""
        Me.ToolTip.SetToolTip(Me.txtMonitoringPath, "Directory to monitor for new files.")
        '
        'chkIncludeSubDirectories
        '
        Me.HelpProvider.SetHelpKeyword(Me.chkIncludeSubDirectories, "Script_Runner\Configuring_Script_Runner\Options\Application_Configuration.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkIncludeSubDirectories, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkIncludeSubDirectories.Location = New System.Drawing.Point(8, 32)
        Me.chkIncludeSubDirectories.Name = "chkIncludeSubDirectories"
        Me.HelpProvider.SetShowHelp(Me.chkIncludeSubDirectories, True)
        Me.chkIncludeSubDirectories.Size = New System.Drawing.Size(144, 24)
        Me.chkIncludeSubDirectories.TabIndex = 3
        Me.chkIncludeSubDirectories.Text = "Include Sub-Directories"
        Me.ToolTip.SetToolTip(Me.chkIncludeSubDirectories, "Flag indicating whether to watch the sub-directories for new files.")
        '
        'TreeView1
        '
        Me.TreeView1.CausesValidation = False
        Me.HelpProvider.SetHelpKeyword(Me.TreeView1, "Script_Runner\Configuring_Script_Runner\Options\DatabaseSettings.htm")
        Me.HelpProvider.SetHelpNavigator(Me.TreeView1, System.Windows.Forms.HelpNavigator.Topic)
        Me.TreeView1.ImageIndex = -1
        Me.TreeView1.Location = New System.Drawing.Point(0, 24)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Monitoring Service"), New System.Windows.Forms.TreeNode("Logging"), New System.Windows.Forms.TreeNode("Database Settings")})
        Me.TreeView1.Scrollable = False
        Me.TreeView1.SelectedImageIndex = -1
        Me.HelpProvider.SetShowHelp(Me.TreeView1, True)
        Me.TreeView1.Size = New System.Drawing.Size(120, 144)
        Me.TreeView1.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.TreeView1, "The different settng choices")
        '
        'pnlLogging
        '
        Me.pnlLogging.Controls.Add(Me.chkLogErrors)
        Me.pnlLogging.Controls.Add(Me.btnErrorLogPath)
        Me.pnlLogging.Controls.Add(Me.btnProcessingLogPath)
        Me.pnlLogging.Controls.Add(Me.Label4)
        Me.pnlLogging.Controls.Add(Me.Label3)
        Me.pnlLogging.Controls.Add(Me.txtErrorLogPath)
        Me.pnlLogging.Controls.Add(Me.chkLogProcessing)
        Me.pnlLogging.Controls.Add(Me.txtProcessingLogPath)
        Me.pnlLogging.Location = New System.Drawing.Point(120, 0)
        Me.pnlLogging.Name = "pnlLogging"
        Me.pnlLogging.Size = New System.Drawing.Size(424, 144)
        Me.pnlLogging.TabIndex = 10
        Me.pnlLogging.Visible = False
        '
        'btnErrorLogPath
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnErrorLogPath, "Script_Runner\Configuring_Script_Runner\Options\Logging.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnErrorLogPath, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnErrorLogPath.Location = New System.Drawing.Point(376, 120)
        Me.btnErrorLogPath.Name = "btnErrorLogPath"
        Me.HelpProvider.SetShowHelp(Me.btnErrorLogPath, True)
        Me.btnErrorLogPath.Size = New System.Drawing.Size(24, 20)
        Me.btnErrorLogPath.TabIndex = 11
        Me.btnErrorLogPath.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnErrorLogPath, "Browse for error log directory.")
        '
        'btnProcessingLogPath
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnProcessingLogPath, "Script_Runner\Configuring_Script_Runner\Options\Logging.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnProcessingLogPath, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnProcessingLogPath.Location = New System.Drawing.Point(376, 32)
        Me.btnProcessingLogPath.Name = "btnProcessingLogPath"
        Me.HelpProvider.SetShowHelp(Me.btnProcessingLogPath, True)
        Me.btnProcessingLogPath.Size = New System.Drawing.Size(24, 20)
        Me.btnProcessingLogPath.TabIndex = 8
        Me.btnProcessingLogPath.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnProcessingLogPath, "Browse for progress log directory.")
        '
        'Label4
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label4, "Script_Runner\Configuring_Script_Runner\Options\Logging.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label4, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label4.Location = New System.Drawing.Point(8, 120)
        Me.Label4.Name = "Label4"
        Me.HelpProvider.SetShowHelp(Me.Label4, True)
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Log Directory:"
        '
        'Label3
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label3, "Script_Runner\Configuring_Script_Runner\Options\Logging.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label3, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.HelpProvider.SetShowHelp(Me.Label3, True)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Log Directory:"
        '
        'chkLogErrors
        '
        Me.HelpProvider.SetHelpKeyword(Me.chkLogErrors, "Script_Runner\Configuring_Script_Runner\Options\Logging.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkLogErrors, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkLogErrors.Location = New System.Drawing.Point(8, 96)
        Me.chkLogErrors.Name = "chkLogErrors"
        Me.HelpProvider.SetShowHelp(Me.chkLogErrors, True)
        Me.chkLogErrors.Size = New System.Drawing.Size(136, 16)
        Me.chkLogErrors.TabIndex = 9
        Me.chkLogErrors.Text = "Log Errors"
        Me.ToolTip.SetToolTip(Me.chkLogErrors, "Flag indicating whether to log the errors encountered while processing files.")
        '
        'txtErrorLogPath
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtErrorLogPath, "Script_Runner\Configuring_Script_Runner\Options\Logging.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtErrorLogPath, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtErrorLogPath.Location = New System.Drawing.Point(112, 120)
        Me.txtErrorLogPath.Name = "txtErrorLogPath"
        Me.txtErrorLogPath.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtErrorLogPath, True)
        Me.txtErrorLogPath.Size = New System.Drawing.Size(256, 20)
        Me.txtErrorLogPath.TabIndex = 10
        Me.txtErrorLogPath.Text = ""
        Me.ToolTip.SetToolTip(Me.txtErrorLogPath, "Directory to store the error log.")
        '
        'chkLogProcessing
        '
        Me.HelpProvider.SetHelpKeyword(Me.chkLogProcessing, "Script_Runner\Configuring_Script_Runner\Options\Logging.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkLogProcessing, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkLogProcessing.Location = New System.Drawing.Point(8, 8)
        Me.chkLogProcessing.Name = "chkLogProcessing"
        Me.HelpProvider.SetShowHelp(Me.chkLogProcessing, True)
        Me.chkLogProcessing.Size = New System.Drawing.Size(152, 16)
        Me.chkLogProcessing.TabIndex = 6
        Me.chkLogProcessing.Text = "Log File Processing"
        Me.ToolTip.SetToolTip(Me.chkLogProcessing, "Flag indicating whether to log the progess of file execution.")
        '
        'txtProcessingLogPath
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtProcessingLogPath, "Script_Runner\Configuring_Script_Runner\Options\Logging.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtProcessingLogPath, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtProcessingLogPath.Location = New System.Drawing.Point(112, 32)
        Me.txtProcessingLogPath.Name = "txtProcessingLogPath"
        Me.txtProcessingLogPath.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtProcessingLogPath, True)
        Me.txtProcessingLogPath.Size = New System.Drawing.Size(256, 20)
        Me.txtProcessingLogPath.TabIndex = 7
        Me.txtProcessingLogPath.Text = ""
        Me.ToolTip.SetToolTip(Me.txtProcessingLogPath, "Directory to store the progress log.")
        '
        'pnlMonitoringService
        '
        Me.pnlMonitoringService.Controls.Add(Me.btnOutputPath)
        Me.pnlMonitoringService.Controls.Add(Me.btnMonitoringPath)
        Me.pnlMonitoringService.Controls.Add(Me.Label2)
        Me.pnlMonitoringService.Controls.Add(Me.chkIncludeSubDirectories)
        Me.pnlMonitoringService.Controls.Add(Me.txtMonitoringPath)
        Me.pnlMonitoringService.Controls.Add(Me.txtOutputPath)
        Me.pnlMonitoringService.Controls.Add(Me.Label1)
        Me.pnlMonitoringService.Location = New System.Drawing.Point(120, 0)
        Me.pnlMonitoringService.Name = "pnlMonitoringService"
        Me.pnlMonitoringService.Size = New System.Drawing.Size(424, 100)
        Me.pnlMonitoringService.TabIndex = 11
        '
        'btnOutputPath
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnOutputPath, "Script_Runner\Configuring_Script_Runner\Options\Application_Configuration.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnOutputPath, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOutputPath.Location = New System.Drawing.Point(376, 64)
        Me.btnOutputPath.Name = "btnOutputPath"
        Me.HelpProvider.SetShowHelp(Me.btnOutputPath, True)
        Me.btnOutputPath.Size = New System.Drawing.Size(24, 20)
        Me.btnOutputPath.TabIndex = 5
        Me.btnOutputPath.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnOutputPath, "Browse for directory to store the output files from executed files.")
        '
        'btnMonitoringPath
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnMonitoringPath, "Script_Runner\Configuring_Script_Runner\Options\Application_Configuration.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnMonitoringPath, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnMonitoringPath.Location = New System.Drawing.Point(376, 8)
        Me.btnMonitoringPath.Name = "btnMonitoringPath"
        Me.HelpProvider.SetShowHelp(Me.btnMonitoringPath, True)
        Me.btnMonitoringPath.Size = New System.Drawing.Size(24, 20)
        Me.btnMonitoringPath.TabIndex = 2
        Me.btnMonitoringPath.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnMonitoringPath, "Browse for directory to monitor for new files.")
        '
        'Label2
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label2, "Script_Runner\Configuring_Script_Runner\Options\Application_Configuration.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Output directory:"
        '
        'Label1
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label1, "Script_Runner\Configuring_Script_Runner\Options\Application_Configuration.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label1, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.HelpProvider.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(108, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Directory to monitor:"
        '
        'btnCancel
        '
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(448, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(360, 152)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 15
        Me.btnOk.Text = "OK"
        '
        'errPrvdr
        '
        Me.errPrvdr.ContainerControl = Me
        '
        'pnlDatabaseSettings
        '
        Me.pnlDatabaseSettings.Controls.Add(Me.chkTimeBatchExecution)
        Me.pnlDatabaseSettings.Controls.Add(Me.lblCommandTimeOutSeconds)
        Me.pnlDatabaseSettings.Controls.Add(Me.nudCommandTimeout)
        Me.pnlDatabaseSettings.Controls.Add(Me.txtbatchSeperator)
        Me.pnlDatabaseSettings.Controls.Add(Me.Label5)
        Me.pnlDatabaseSettings.Controls.Add(Me.Label6)
        Me.pnlDatabaseSettings.Location = New System.Drawing.Point(120, 0)
        Me.pnlDatabaseSettings.Name = "pnlDatabaseSettings"
        Me.pnlDatabaseSettings.Size = New System.Drawing.Size(416, 96)
        Me.pnlDatabaseSettings.TabIndex = 14
        Me.pnlDatabaseSettings.Visible = False
        '
        'chkTimeBatchExecution
        '
        Me.HelpProvider.SetHelpKeyword(Me.chkTimeBatchExecution, "Script_Runner\Configuring_Script_Runner\Options\DatabaseSettings.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkTimeBatchExecution, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkTimeBatchExecution.Location = New System.Drawing.Point(8, 72)
        Me.chkTimeBatchExecution.Name = "chkTimeBatchExecution"
        Me.HelpProvider.SetShowHelp(Me.chkTimeBatchExecution, True)
        Me.chkTimeBatchExecution.Size = New System.Drawing.Size(216, 16)
        Me.chkTimeBatchExecution.TabIndex = 14
        Me.chkTimeBatchExecution.Text = "Time Batch Execution"
        Me.ToolTip.SetToolTip(Me.chkTimeBatchExecution, "Flag indicating whether to time how long a batch executes for.")
        '
        'lblCommandTimeOutSeconds
        '
        Me.lblCommandTimeOutSeconds.Location = New System.Drawing.Point(232, 42)
        Me.lblCommandTimeOutSeconds.Name = "lblCommandTimeOutSeconds"
        Me.lblCommandTimeOutSeconds.Size = New System.Drawing.Size(88, 16)
        Me.lblCommandTimeOutSeconds.TabIndex = 17
        Me.lblCommandTimeOutSeconds.Text = "( 0 = indefinite )"
        '
        'nudCommandTimeout
        '
        Me.HelpProvider.SetHelpKeyword(Me.nudCommandTimeout, "Script_Runner\Configuring_Script_Runner\Options\DatabaseSettings.htm")
        Me.HelpProvider.SetHelpNavigator(Me.nudCommandTimeout, System.Windows.Forms.HelpNavigator.Topic)
        Me.nudCommandTimeout.Location = New System.Drawing.Point(104, 40)
        Me.nudCommandTimeout.Maximum = New Decimal(New Integer() {-2, 2147483647, 0, 0})
        Me.nudCommandTimeout.Name = "nudCommandTimeout"
        Me.HelpProvider.SetShowHelp(Me.nudCommandTimeout, True)
        Me.nudCommandTimeout.Size = New System.Drawing.Size(128, 20)
        Me.nudCommandTimeout.TabIndex = 13
        Me.nudCommandTimeout.ThousandsSeparator = True
        Me.ToolTip.SetToolTip(Me.nudCommandTimeout, "Amount of time to attempt execution of a file.")
        Me.nudCommandTimeout.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'txtbatchSeperator
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtbatchSeperator, "Script_Runner\Configuring_Script_Runner\Options\DatabaseSettings.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtbatchSeperator, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtbatchSeperator.Location = New System.Drawing.Point(104, 8)
        Me.txtbatchSeperator.Name = "txtbatchSeperator"
        Me.HelpProvider.SetShowHelp(Me.txtbatchSeperator, True)
        Me.txtbatchSeperator.Size = New System.Drawing.Size(96, 20)
        Me.txtbatchSeperator.TabIndex = 12
        Me.txtbatchSeperator.Text = "GO"
        Me.ToolTip.SetToolTip(Me.txtbatchSeperator, "The character or string used to seperate commands.")
        '
        'Label5
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label5, "Script_Runner\Configuring_Script_Runner\Options\DatabaseSettings.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label5, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label5.Location = New System.Drawing.Point(8, 42)
        Me.Label5.Name = "Label5"
        Me.HelpProvider.SetShowHelp(Me.Label5, True)
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Command Timeout:"
        '
        'Label6
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label6, "Script_Runner\Configuring_Script_Runner\Options\DatabaseSettings.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label6, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label6.Location = New System.Drawing.Point(16, 8)
        Me.Label6.Name = "Label6"
        Me.HelpProvider.SetShowHelp(Me.Label6, True)
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Batch Separator:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(0, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Options:"
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(542, 180)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.pnlDatabaseSettings)
        Me.Controls.Add(Me.pnlLogging)
        Me.Controls.Add(Me.pnlMonitoringService)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.pnlLogging.ResumeLayout(False)
        Me.pnlMonitoringService.ResumeLayout(False)
        Me.pnlDatabaseSettings.ResumeLayout(False)
        CType(Me.nudCommandTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
