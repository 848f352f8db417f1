Partial Class frmRunManualFile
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFileToRun As System.Windows.Forms.TextBox
    Friend WithEvents btnFileToRun As System.Windows.Forms.Button
    Friend WithEvents chkDeleteSourceFile As System.Windows.Forms.CheckBox
    Friend WithEvents btnConfigFile As System.Windows.Forms.Button
    Friend WithEvents txtConfigFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRunManualFile))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFileToRun = New System.Windows.Forms.TextBox
        Me.btnFileToRun = New System.Windows.Forms.Button
        Me.chkDeleteSourceFile = New System.Windows.Forms.CheckBox
        Me.btnConfigFile = New System.Windows.Forms.Button
        Me.txtConfigFile = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label1, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label1, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.HelpProvider.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File To Run:"
        '
        'txtFileToRun
        '
        Me.txtFileToRun.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.HelpProvider.SetHelpKeyword(Me.txtFileToRun, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtFileToRun, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtFileToRun.Location = New System.Drawing.Point(72, 14)
        Me.txtFileToRun.Name = "txtFileToRun"
        Me.txtFileToRun.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtFileToRun, True)
        Me.txtFileToRun.Size = New System.Drawing.Size(352, 20)
        Me.txtFileToRun.TabIndex = 1
        Me.txtFileToRun.Text = ""
        Me.ToolTip.SetToolTip(Me.txtFileToRun, "File to execute.")
        '
        'btnFileToRun
        '
        Me.btnFileToRun.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.HelpProvider.SetHelpKeyword(Me.btnFileToRun, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnFileToRun, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnFileToRun.Location = New System.Drawing.Point(424, 14)
        Me.btnFileToRun.Name = "btnFileToRun"
        Me.HelpProvider.SetShowHelp(Me.btnFileToRun, True)
        Me.btnFileToRun.Size = New System.Drawing.Size(24, 20)
        Me.btnFileToRun.TabIndex = 2
        Me.btnFileToRun.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnFileToRun, "Browse for file to execute.")
        '
        'chkDeleteSourceFile
        '
        Me.chkDeleteSourceFile.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.chkDeleteSourceFile, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkDeleteSourceFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkDeleteSourceFile.Location = New System.Drawing.Point(8, 64)
        Me.chkDeleteSourceFile.Name = "chkDeleteSourceFile"
        Me.HelpProvider.SetShowHelp(Me.chkDeleteSourceFile, True)
        Me.chkDeleteSourceFile.Size = New System.Drawing.Size(184, 16)
        Me.chkDeleteSourceFile.TabIndex = 5
        Me.chkDeleteSourceFile.Text = "Delete Source File"
        Me.ToolTip.SetToolTip(Me.chkDeleteSourceFile, "Flag indicating whether to delete the selected file after it has been executed.")
        '
        'btnConfigFile
        '
        Me.btnConfigFile.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.HelpProvider.SetHelpKeyword(Me.btnConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnConfigFile.Location = New System.Drawing.Point(424, 40)
        Me.btnConfigFile.Name = "btnConfigFile"
        Me.HelpProvider.SetShowHelp(Me.btnConfigFile, True)
        Me.btnConfigFile.Size = New System.Drawing.Size(24, 20)
        Me.btnConfigFile.TabIndex = 4
        Me.btnConfigFile.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnConfigFile, "Browse for config file to use.")
        '
        'txtConfigFile
        '
        Me.txtConfigFile.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.HelpProvider.SetHelpKeyword(Me.txtConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtConfigFile.Location = New System.Drawing.Point(72, 40)
        Me.txtConfigFile.Name = "txtConfigFile"
        Me.txtConfigFile.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtConfigFile, True)
        Me.txtConfigFile.Size = New System.Drawing.Size(352, 20)
        Me.txtConfigFile.TabIndex = 3
        Me.txtConfigFile.Text = ""
        Me.ToolTip.SetToolTip(Me.txtConfigFile, "Config file to use.")
        '
        'Label2
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label2, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(8, 42)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Config File:"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpProvider.SetHelpKeyword(Me.btnCancel, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnCancel.Location = New System.Drawing.Point(376, 88)
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider.SetShowHelp(Me.btnCancel, True)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.HelpProvider.SetHelpKeyword(Me.btnOK, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnOK, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOK.Location = New System.Drawing.Point(296, 88)
        Me.btnOK.Name = "btnOK"
        Me.HelpProvider.SetShowHelp(Me.btnOK, True)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmRunManualFile
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(472, 118)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnConfigFile)
        Me.Controls.Add(Me.txtConfigFile)
        Me.Controls.Add(Me.txtFileToRun)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkDeleteSourceFile)
        Me.Controls.Add(Me.btnFileToRun)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRunManualFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Run File"
        Me.ResumeLayout(False)

    End Sub

End Class
