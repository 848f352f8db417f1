Partial Class frmManualSSDirectory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    Friend WithEvents trvSSProjects As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDirectory As System.Windows.Forms.TextBox
    Friend WithEvents chkSpecialConfigFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeSubDirectories As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnConfigFile As System.Windows.Forms.Button
    Friend WithEvents txtConfigFile As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkAddLabel As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLabelComment As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpLabel As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmManualSSDirectory))
        Me.trvSSProjects = New System.Windows.Forms.TreeView
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDirectory = New System.Windows.Forms.TextBox
        Me.chkSpecialConfigFile = New System.Windows.Forms.CheckBox
        Me.chkIncludeSubDirectories = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnConfigFile = New System.Windows.Forms.Button
        Me.txtConfigFile = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.chkAddLabel = New System.Windows.Forms.CheckBox
        Me.grpLabel = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLabel = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLabelComment = New System.Windows.Forms.TextBox
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpLabel.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvSSProjects
        '
        Me.trvSSProjects.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.trvSSProjects, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.trvSSProjects, System.Windows.Forms.HelpNavigator.Topic)
        Me.trvSSProjects.ImageList = Me.ImageList
        Me.trvSSProjects.Location = New System.Drawing.Point(0, 24)
        Me.trvSSProjects.Name = "trvSSProjects"
        Me.trvSSProjects.PathSeparator = "/"
        Me.trvSSProjects.SelectedImageIndex = 1
        Me.HelpProvider.SetShowHelp(Me.trvSSProjects, True)
        Me.trvSSProjects.Size = New System.Drawing.Size(288, 304)
        Me.trvSSProjects.Sorted = True
        Me.trvSSProjects.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.trvSSProjects, "Listing of the SourceSafe projects in the database.")
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "All projects:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label2, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(296, 24)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Project:"
        '
        'txtDirectory
        '
        Me.txtDirectory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.txtDirectory, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDirectory, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDirectory.Location = New System.Drawing.Point(352, 22)
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtDirectory, True)
        Me.txtDirectory.Size = New System.Drawing.Size(296, 20)
        Me.txtDirectory.TabIndex = 1
        Me.txtDirectory.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDirectory, "Project to be execute.")
        '
        'chkSpecialConfigFile
        '
        Me.chkSpecialConfigFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.chkSpecialConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkSpecialConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkSpecialConfigFile.Location = New System.Drawing.Point(296, 48)
        Me.chkSpecialConfigFile.Name = "chkSpecialConfigFile"
        Me.HelpProvider.SetShowHelp(Me.chkSpecialConfigFile, True)
        Me.chkSpecialConfigFile.Size = New System.Drawing.Size(120, 16)
        Me.chkSpecialConfigFile.TabIndex = 2
        Me.chkSpecialConfigFile.Text = "&Special Config File"
        Me.ToolTip.SetToolTip(Me.chkSpecialConfigFile, "Flag indicating that a specified config file will be used for every file that get" & _
                "s executed.")
        '
        'chkIncludeSubDirectories
        '
        Me.chkIncludeSubDirectories.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeSubDirectories.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.chkIncludeSubDirectories, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkIncludeSubDirectories, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkIncludeSubDirectories.Location = New System.Drawing.Point(296, 96)
        Me.chkIncludeSubDirectories.Name = "chkIncludeSubDirectories"
        Me.HelpProvider.SetShowHelp(Me.chkIncludeSubDirectories, True)
        Me.chkIncludeSubDirectories.Size = New System.Drawing.Size(184, 24)
        Me.chkIncludeSubDirectories.TabIndex = 5
        Me.chkIncludeSubDirectories.Text = "&Include Sub-projects"
        Me.ToolTip.SetToolTip(Me.chkIncludeSubDirectories, "Flag indicating whether the sub-project of selected project will be executed.")
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpProvider.SetHelpKeyword(Me.btnCancel, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnCancel.Location = New System.Drawing.Point(600, 336)
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider.SetShowHelp(Me.btnCancel, True)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        '
        'btnConfigFile
        '
        Me.btnConfigFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.btnConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnConfigFile.Location = New System.Drawing.Point(648, 72)
        Me.btnConfigFile.Name = "btnConfigFile"
        Me.HelpProvider.SetShowHelp(Me.btnConfigFile, True)
        Me.btnConfigFile.Size = New System.Drawing.Size(24, 20)
        Me.btnConfigFile.TabIndex = 4
        Me.btnConfigFile.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnConfigFile, "Allows for browsing of the config file to use.")
        '
        'txtConfigFile
        '
        Me.txtConfigFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.txtConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtConfigFile.Location = New System.Drawing.Point(352, 72)
        Me.txtConfigFile.Name = "txtConfigFile"
        Me.txtConfigFile.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtConfigFile, True)
        Me.txtConfigFile.Size = New System.Drawing.Size(296, 20)
        Me.txtConfigFile.TabIndex = 88
        Me.txtConfigFile.TabStop = False
        Me.txtConfigFile.Text = ""
        Me.ToolTip.SetToolTip(Me.txtConfigFile, "File name of the config file to be used for each file executed.")
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label3, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label3, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label3.Location = New System.Drawing.Point(296, 72)
        Me.Label3.Name = "Label3"
        Me.HelpProvider.SetShowHelp(Me.Label3, True)
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "&Config File:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.HelpProvider.SetHelpKeyword(Me.btnOK, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnOK, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOK.Location = New System.Drawing.Point(520, 336)
        Me.btnOK.Name = "btnOK"
        Me.HelpProvider.SetShowHelp(Me.btnOK, True)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'chkAddLabel
        '
        Me.chkAddLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAddLabel.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.chkAddLabel, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkAddLabel, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkAddLabel.Location = New System.Drawing.Point(304, 135)
        Me.chkAddLabel.Name = "chkAddLabel"
        Me.HelpProvider.SetShowHelp(Me.chkAddLabel, True)
        Me.chkAddLabel.Size = New System.Drawing.Size(80, 16)
        Me.chkAddLabel.TabIndex = 6
        Me.chkAddLabel.Text = "&Add Label"
        Me.ToolTip.SetToolTip(Me.chkAddLabel, "Flag allowing a label to be added the executed project.")
        '
        'grpLabel
        '
        Me.grpLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLabel.Controls.Add(Me.Label5)
        Me.grpLabel.Controls.Add(Me.txtLabel)
        Me.grpLabel.Controls.Add(Me.Label4)
        Me.grpLabel.Controls.Add(Me.txtLabelComment)
        Me.grpLabel.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.grpLabel, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Directory.htm")
        Me.HelpProvider.SetHelpNavigator(Me.grpLabel, System.Windows.Forms.HelpNavigator.Topic)
        Me.grpLabel.Location = New System.Drawing.Point(296, 136)
        Me.grpLabel.Name = "grpLabel"
        Me.HelpProvider.SetShowHelp(Me.grpLabel, True)
        Me.grpLabel.Size = New System.Drawing.Size(379, 192)
        Me.grpLabel.TabIndex = 22
        Me.grpLabel.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "C&omment:"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(56, 22)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(304, 20)
        Me.txtLabel.TabIndex = 8
        Me.txtLabel.Text = ""
        Me.ToolTip.SetToolTip(Me.txtLabel, "Label to add.")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "&Label:"
        '
        'txtLabelComment
        '
        Me.txtLabelComment.Location = New System.Drawing.Point(16, 72)
        Me.txtLabelComment.Multiline = True
        Me.txtLabelComment.Name = "txtLabelComment"
        Me.txtLabelComment.Size = New System.Drawing.Size(344, 112)
        Me.txtLabelComment.TabIndex = 10
        Me.txtLabelComment.Text = ""
        Me.ToolTip.SetToolTip(Me.txtLabelComment, "Comment to add with the label.")
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmManualSSDirectory
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(682, 368)
        Me.Controls.Add(Me.chkAddLabel)
        Me.Controls.Add(Me.chkSpecialConfigFile)
        Me.Controls.Add(Me.chkIncludeSubDirectories)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnConfigFile)
        Me.Controls.Add(Me.txtConfigFile)
        Me.Controls.Add(Me.txtDirectory)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.trvSSProjects)
        Me.Controls.Add(Me.grpLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmManualSSDirectory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Run SourceSafe Directory"
        Me.grpLabel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
