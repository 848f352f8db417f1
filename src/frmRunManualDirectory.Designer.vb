Partial Public Class frmRunManualDirectory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnConfigFile As System.Windows.Forms.Button
    Friend WithEvents txtConfigFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkDeleteSourceFile As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDirectory As System.Windows.Forms.Button
    Friend WithEvents chkIncludeSubDirectories As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpecialConfigFile As System.Windows.Forms.CheckBox
    Friend WithEvents txtDirectory As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRunManualDirectory))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider()
        Me.btnConfigFile = New System.Windows.Forms.Button()
        Me.txtConfigFile = New System.Windows.Forms.TextBox()
        Me.txtDirectory = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkDeleteSourceFile = New System.Windows.Forms.CheckBox()
        Me.btnDirectory = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkIncludeSubDirectories = New System.Windows.Forms.CheckBox()
        Me.chkSpecialConfigFile = New System.Windows.Forms.CheckBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.HelpProvider.SetHelpKeyword(Me.btnOK, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory." & _
                "htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnOK, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOK.Location = New System.Drawing.Point(268, 136)
        Me.btnOK.Name = "btnOK"
        Me.HelpProvider.SetShowHelp(Me.btnOK, True)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpProvider.SetHelpKeyword(Me.btnCancel, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory." & _
                "htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnCancel.Location = New System.Drawing.Point(348, 136)
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider.SetShowHelp(Me.btnCancel, True)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'btnConfigFile
        '
        Me.btnConfigFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.btnConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory." & _
                "htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnConfigFile.Location = New System.Drawing.Point(396, 64)
        Me.btnConfigFile.Name = "btnConfigFile"
        Me.HelpProvider.SetShowHelp(Me.btnConfigFile, True)
        Me.btnConfigFile.Size = New System.Drawing.Size(24, 20)
        Me.btnConfigFile.TabIndex = 5
        Me.btnConfigFile.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnConfigFile, "Browse for directory to execute.")
        '
        'txtConfigFile
        '
        Me.txtConfigFile.Anchor = ((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.HelpProvider.SetHelpKeyword(Me.txtConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory." & _
                "htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtConfigFile.Location = New System.Drawing.Point(64, 64)
        Me.txtConfigFile.Name = "txtConfigFile"
        Me.txtConfigFile.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtConfigFile, True)
        Me.txtConfigFile.Size = New System.Drawing.Size(332, 20)
        Me.txtConfigFile.TabIndex = 4
        Me.txtConfigFile.Text = ""
        Me.ToolTip.SetToolTip(Me.txtConfigFile, "The config file to use when executing each file in the selected directory.")
        '
        'txtDirectory
        '
        Me.txtDirectory.Anchor = ((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.HelpProvider.SetHelpKeyword(Me.txtDirectory, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDirectory, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDirectory.Location = New System.Drawing.Point(64, 8)
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtDirectory, True)
        Me.txtDirectory.Size = New System.Drawing.Size(332, 20)
        Me.txtDirectory.TabIndex = 1
        Me.txtDirectory.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDirectory, "Directory to execute.")
        '
        'Label2
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label2, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory." & _
                "htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Config File:"
        '
        'chkDeleteSourceFile
        '
        Me.chkDeleteSourceFile.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.chkDeleteSourceFile, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory." & _
                "htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkDeleteSourceFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkDeleteSourceFile.Location = New System.Drawing.Point(8, 112)
        Me.chkDeleteSourceFile.Name = "chkDeleteSourceFile"
        Me.HelpProvider.SetShowHelp(Me.chkDeleteSourceFile, True)
        Me.chkDeleteSourceFile.Size = New System.Drawing.Size(184, 16)
        Me.chkDeleteSourceFile.TabIndex = 7
        Me.chkDeleteSourceFile.Text = "Delete Source Files"
        Me.ToolTip.SetToolTip(Me.chkDeleteSourceFile, "Flag indicating whether to delete each file after it has been executed.")
        '
        'btnDirectory
        '
        Me.btnDirectory.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.HelpProvider.SetHelpKeyword(Me.btnDirectory, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory.h" & _
                "tm")
        Me.HelpProvider.SetHelpNavigator(Me.btnDirectory, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnDirectory.Location = New System.Drawing.Point(396, 8)
        Me.btnDirectory.Name = "btnDirectory"
        Me.HelpProvider.SetShowHelp(Me.btnDirectory, True)
        Me.btnDirectory.Size = New System.Drawing.Size(24, 20)
        Me.btnDirectory.TabIndex = 2
        Me.btnDirectory.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnDirectory, "Browse for directory to execute.")
        '
        'Label1
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label1, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory.h" & _
                "tm")
        Me.HelpProvider.SetHelpNavigator(Me.Label1, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.HelpProvider.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Directory:"
        '
        'chkIncludeSubDirectories
        '
        Me.chkIncludeSubDirectories.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.chkIncludeSubDirectories, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory." & _
                "htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkIncludeSubDirectories, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkIncludeSubDirectories.Location = New System.Drawing.Point(8, 88)
        Me.chkIncludeSubDirectories.Name = "chkIncludeSubDirectories"
        Me.HelpProvider.SetShowHelp(Me.chkIncludeSubDirectories, True)
        Me.chkIncludeSubDirectories.Size = New System.Drawing.Size(184, 24)
        Me.chkIncludeSubDirectories.TabIndex = 6
        Me.chkIncludeSubDirectories.Text = "Include Sub-directories"
        Me.ToolTip.SetToolTip(Me.chkIncludeSubDirectories, "Flag indicating whether to executed the sub-directories in the selected directory" & _
                ".")
        '
        'chkSpecialConfigFile
        '
        Me.HelpProvider.SetHelpKeyword(Me.chkSpecialConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_Local_Files\Local_Directory." & _
                "htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkSpecialConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkSpecialConfigFile.Location = New System.Drawing.Point(8, 40)
        Me.chkSpecialConfigFile.Name = "chkSpecialConfigFile"
        Me.HelpProvider.SetShowHelp(Me.chkSpecialConfigFile, True)
        Me.chkSpecialConfigFile.Size = New System.Drawing.Size(120, 16)
        Me.chkSpecialConfigFile.TabIndex = 3
        Me.chkSpecialConfigFile.Text = "Special config File"
        Me.ToolTip.SetToolTip(Me.chkSpecialConfigFile, "Indicated whether to use a specified config file when executing each file in the " & _
                "directory.")
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmRunManualDirectory
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(442, 166)
        Me.Controls.Add(Me.chkSpecialConfigFile)
        Me.Controls.Add(Me.chkIncludeSubDirectories)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnConfigFile)
        Me.Controls.Add(Me.txtConfigFile)
        Me.Controls.Add(Me.txtDirectory)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkDeleteSourceFile)
        Me.Controls.Add(Me.btnDirectory)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRunManualDirectory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Run Windows Directory"
        Me.ResumeLayout(False)

    End Sub

End Class
