Option Explicit On

Partial Class frmAppConfig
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents pnlLogging As System.Windows.Forms.Panel
    Friend WithEvents pnlMonitoringService As System.Windows.Forms.Panel
    Friend WithEvents txtMonitoringPath As System.Windows.Forms.TextBox
    Friend WithEvents btnMonitoringPath As System.Windows.Forms.Button
    Friend WithEvents btnOutputPath As System.Windows.Forms.Button
    Friend WithEvents txtProcessingLogPath As System.Windows.Forms.TextBox
    Friend WithEvents chkIncludeSubDirectories As System.Windows.Forms.CheckBox
    Friend WithEvents txtErrorLogPath As System.Windows.Forms.TextBox
    Friend WithEvents btnErrorLogPath As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCommandTimeOutSeconds As System.Windows.Forms.Label
    Friend WithEvents btnProcessingLogPath As System.Windows.Forms.Button
    Friend WithEvents chkTimeBatchExecution As System.Windows.Forms.CheckBox
    Friend WithEvents nudCommandTimeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLogErrors As System.Windows.Forms.CheckBox
    Friend WithEvents txtOutputPath As System.Windows.Forms.TextBox
    Friend WithEvents chkLogProcessing As System.Windows.Forms.CheckBox
    Friend WithEvents errPrvdr As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlDatabaseSettings As System.Windows.Forms.Panel
    Friend WithEvents txtbatchSeperator As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAppConfig))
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
        Me.pnlLogging.SuspendLayout()
        Me.pnlMonitoringService.SuspendLayout()
        Me.pnlDatabaseSettings.SuspendLayout()
        CType(Me.nudCommandTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtOutputPath
        '
        Me.txtOutputPath.Location = New System.Drawing.Point(112, 64)
        Me.txtOutputPath.Name = "txtOutputPath"
        Me.txtOutputPath.ReadOnly = True
        Me.txtOutputPath.Size = New System.Drawing.Size(256, 20)
        Me.txtOutputPath.TabIndex = 4
        Me.txtOutputPath.Text = ""
        '
        'txtMonitoringPath
        '
        Me.txtMonitoringPath.Location = New System.Drawing.Point(112, 8)
        Me.txtMonitoringPath.Name = "txtMonitoringPath"
        Me.txtMonitoringPath.ReadOnly = True
        Me.txtMonitoringPath.Size = New System.Drawing.Size(256, 20)
        Me.txtMonitoringPath.TabIndex = 1
        Me.txtMonitoringPath.Text = ""
        '
        'chkIncludeSubDirectories
        '
        Me.chkIncludeSubDirectories.Location = New System.Drawing.Point(8, 32)
        Me.chkIncludeSubDirectories.Name = "chkIncludeSubDirectories"
        Me.chkIncludeSubDirectories.Size = New System.Drawing.Size(144, 24)
        Me.chkIncludeSubDirectories.TabIndex = 3
        Me.chkIncludeSubDirectories.Text = "Include Sub-Directories"
        '
        'TreeView1
        '
        Me.TreeView1.CausesValidation = False
        Me.TreeView1.ImageIndex = -1
        Me.TreeView1.Location = New System.Drawing.Point(0, 24)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Monitoring Service"), New System.Windows.Forms.TreeNode("Logging"), New System.Windows.Forms.TreeNode("Database Settings")})
        Me.TreeView1.Scrollable = False
        Me.TreeView1.SelectedImageIndex = -1
        Me.TreeView1.Size = New System.Drawing.Size(120, 144)
        Me.TreeView1.TabIndex = 1
        '
        'pnlLogging
        '
        Me.pnlLogging.Controls.Add(Me.btnErrorLogPath)
        Me.pnlLogging.Controls.Add(Me.btnProcessingLogPath)
        Me.pnlLogging.Controls.Add(Me.Label4)
        Me.pnlLogging.Controls.Add(Me.Label3)
        Me.pnlLogging.Controls.Add(Me.chkLogErrors)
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
        Me.btnErrorLogPath.Location = New System.Drawing.Point(376, 120)
        Me.btnErrorLogPath.Name = "btnErrorLogPath"
        Me.btnErrorLogPath.Size = New System.Drawing.Size(24, 20)
        Me.btnErrorLogPath.TabIndex = 11
        Me.btnErrorLogPath.Text = "..."
        '
        'btnProcessingLogPath
        '
        Me.btnProcessingLogPath.Location = New System.Drawing.Point(376, 32)
        Me.btnProcessingLogPath.Name = "btnProcessingLogPath"
        Me.btnProcessingLogPath.Size = New System.Drawing.Size(24, 20)
        Me.btnProcessingLogPath.TabIndex = 8
        Me.btnProcessingLogPath.Text = "..."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Log directory:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Log directory:"
        '
        'chkLogErrors
        '
        Me.chkLogErrors.Location = New System.Drawing.Point(8, 96)
        Me.chkLogErrors.Name = "chkLogErrors"
        Me.chkLogErrors.Size = New System.Drawing.Size(136, 16)
        Me.chkLogErrors.TabIndex = 9
        Me.chkLogErrors.Text = "Log Errors"
        '
        'txtErrorLogPath
        '
        Me.txtErrorLogPath.Location = New System.Drawing.Point(112, 120)
        Me.txtErrorLogPath.Name = "txtErrorLogPath"
        Me.txtErrorLogPath.ReadOnly = True
        Me.txtErrorLogPath.Size = New System.Drawing.Size(256, 20)
        Me.txtErrorLogPath.TabIndex = 10
        Me.txtErrorLogPath.Text = ""
        '
        'chkLogProcessing
        '
        Me.chkLogProcessing.Location = New System.Drawing.Point(8, 8)
        Me.chkLogProcessing.Name = "chkLogProcessing"
        Me.chkLogProcessing.Size = New System.Drawing.Size(152, 16)
        Me.chkLogProcessing.TabIndex = 6
        Me.chkLogProcessing.Text = "Log File Processing"
        '
        'txtProcessingLogPath
        '
        Me.txtProcessingLogPath.Location = New System.Drawing.Point(112, 32)
        Me.txtProcessingLogPath.Name = "txtProcessingLogPath"
        Me.txtProcessingLogPath.ReadOnly = True
        Me.txtProcessingLogPath.Size = New System.Drawing.Size(256, 20)
        Me.txtProcessingLogPath.TabIndex = 7
        Me.txtProcessingLogPath.Text = ""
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
        Me.btnOutputPath.Location = New System.Drawing.Point(376, 64)
        Me.btnOutputPath.Name = "btnOutputPath"
        Me.btnOutputPath.Size = New System.Drawing.Size(24, 20)
        Me.btnOutputPath.TabIndex = 5
        Me.btnOutputPath.Text = "..."
        '
        'btnMonitoringPath
        '
        Me.btnMonitoringPath.Location = New System.Drawing.Point(376, 8)
        Me.btnMonitoringPath.Name = "btnMonitoringPath"
        Me.btnMonitoringPath.Size = New System.Drawing.Size(24, 20)
        Me.btnMonitoringPath.TabIndex = 2
        Me.btnMonitoringPath.Text = "..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Output directory:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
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
        Me.chkTimeBatchExecution.Location = New System.Drawing.Point(8, 72)
        Me.chkTimeBatchExecution.Name = "chkTimeBatchExecution"
        Me.chkTimeBatchExecution.Size = New System.Drawing.Size(216, 16)
        Me.chkTimeBatchExecution.TabIndex = 14
        Me.chkTimeBatchExecution.Text = "Time batch execution"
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
        Me.nudCommandTimeout.Location = New System.Drawing.Point(104, 40)
        Me.nudCommandTimeout.Maximum = New Decimal(New Integer() {-2, 2147483647, 0, 0})
        Me.nudCommandTimeout.Name = "nudCommandTimeout"
        Me.nudCommandTimeout.Size = New System.Drawing.Size(128, 20)
        Me.nudCommandTimeout.TabIndex = 13
        Me.nudCommandTimeout.ThousandsSeparator = True
        Me.nudCommandTimeout.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'txtbatchSeperator
        '
        Me.txtbatchSeperator.Location = New System.Drawing.Point(104, 8)
        Me.txtbatchSeperator.Name = "txtbatchSeperator"
        Me.txtbatchSeperator.Size = New System.Drawing.Size(96, 20)
        Me.txtbatchSeperator.TabIndex = 12
        Me.txtbatchSeperator.Text = "GO"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Command Timeout:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Batch Seperator:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(0, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Options:"
        '
        'frmAppConfig
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(542, 180)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.pnlDatabaseSettings)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.pnlMonitoringService)
        Me.Controls.Add(Me.pnlLogging)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAppConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Application Configuration"
        Me.pnlLogging.ResumeLayout(False)
        Me.pnlMonitoringService.ResumeLayout(False)
        Me.pnlDatabaseSettings.ResumeLayout(False)
        CType(Me.nudCommandTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
