Partial Class frmManualSSFile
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
    Friend WithEvents chkAddLabel As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpecialConfigFile As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnConfigFile As System.Windows.Forms.Button
    Friend WithEvents txtConfigFile As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trvSSProjects As System.Windows.Forms.TreeView
    Friend WithEvents grpLabel As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLabelComment As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lvwFiles As System.Windows.Forms.ListView
    Friend WithEvents FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmManualSSFile))
        Me.chkAddLabel = New System.Windows.Forms.CheckBox
        Me.chkSpecialConfigFile = New System.Windows.Forms.CheckBox
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnConfigFile = New System.Windows.Forms.Button
        Me.txtConfigFile = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.trvSSProjects = New System.Windows.Forms.TreeView
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.grpLabel = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLabel = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLabelComment = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lvwFiles = New System.Windows.Forms.ListView
        Me.FileName = New System.Windows.Forms.ColumnHeader
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpLabel.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAddLabel
        '
        Me.chkAddLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAddLabel.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.chkAddLabel, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkAddLabel, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkAddLabel.Location = New System.Drawing.Point(16, 430)
        Me.chkAddLabel.Name = "chkAddLabel"
        Me.HelpProvider.SetShowHelp(Me.chkAddLabel, True)
        Me.chkAddLabel.Size = New System.Drawing.Size(80, 16)
        Me.chkAddLabel.TabIndex = 8
        Me.chkAddLabel.Text = "&Add Label"
        Me.ToolTip.SetToolTip(Me.chkAddLabel, "Flag indicating whether to add a label to the selected file.")
        '
        'chkSpecialConfigFile
        '
        Me.chkSpecialConfigFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.chkSpecialConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkSpecialConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkSpecialConfigFile.Location = New System.Drawing.Point(8, 368)
        Me.chkSpecialConfigFile.Name = "chkSpecialConfigFile"
        Me.HelpProvider.SetShowHelp(Me.chkSpecialConfigFile, True)
        Me.chkSpecialConfigFile.Size = New System.Drawing.Size(120, 16)
        Me.chkSpecialConfigFile.TabIndex = 4
        Me.chkSpecialConfigFile.Text = "&Special Config File"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpProvider.SetHelpKeyword(Me.btnCancel, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnCancel.Location = New System.Drawing.Point(312, 640)
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider.SetShowHelp(Me.btnCancel, True)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        '
        'btnConfigFile
        '
        Me.btnConfigFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.btnConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnConfigFile.Location = New System.Drawing.Point(360, 392)
        Me.btnConfigFile.Name = "btnConfigFile"
        Me.HelpProvider.SetShowHelp(Me.btnConfigFile, True)
        Me.btnConfigFile.Size = New System.Drawing.Size(24, 20)
        Me.btnConfigFile.TabIndex = 7
        Me.btnConfigFile.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnConfigFile, "Allows browsing for the config file to use when executing selected file.")
        '
        'txtConfigFile
        '
        Me.txtConfigFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.txtConfigFile, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtConfigFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtConfigFile.Location = New System.Drawing.Point(64, 392)
        Me.txtConfigFile.Name = "txtConfigFile"
        Me.txtConfigFile.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtConfigFile, True)
        Me.txtConfigFile.Size = New System.Drawing.Size(296, 20)
        Me.txtConfigFile.TabIndex = 6
        Me.txtConfigFile.TabStop = False
        Me.txtConfigFile.Text = ""
        Me.ToolTip.SetToolTip(Me.txtConfigFile, "Config file to use when executing selected file.")
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label3, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label3, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label3.Location = New System.Drawing.Point(8, 392)
        Me.Label3.Name = "Label3"
        Me.HelpProvider.SetShowHelp(Me.Label3, True)
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "&Config File:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.HelpProvider.SetHelpKeyword(Me.btnOK, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnOK, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOK.Location = New System.Drawing.Point(232, 640)
        Me.btnOK.Name = "btnOK"
        Me.HelpProvider.SetShowHelp(Me.btnOK, True)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "OK"
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.txtFile, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtFile.Location = New System.Drawing.Point(64, 344)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtFile, True)
        Me.txtFile.Size = New System.Drawing.Size(296, 20)
        Me.txtFile.TabIndex = 3
        Me.txtFile.Text = ""
        Me.ToolTip.SetToolTip(Me.txtFile, "File name to execute.")
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label2, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(8, 344)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&File:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "All projects:"
        '
        'trvSSProjects
        '
        Me.HelpProvider.SetHelpKeyword(Me.trvSSProjects, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.trvSSProjects, System.Windows.Forms.HelpNavigator.Topic)
        Me.trvSSProjects.ImageList = Me.ImageList
        Me.trvSSProjects.ItemHeight = 16
        Me.trvSSProjects.Location = New System.Drawing.Point(0, 24)
        Me.trvSSProjects.Name = "trvSSProjects"
        Me.trvSSProjects.PathSeparator = "/"
        Me.trvSSProjects.SelectedImageIndex = 1
        Me.HelpProvider.SetShowHelp(Me.trvSSProjects, True)
        Me.trvSSProjects.Size = New System.Drawing.Size(192, 304)
        Me.trvSSProjects.Sorted = True
        Me.trvSSProjects.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.trvSSProjects, "List of projects in the SourceSafe database.")
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'grpLabel
        '
        Me.grpLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLabel.Controls.Add(Me.Label5)
        Me.grpLabel.Controls.Add(Me.txtLabel)
        Me.grpLabel.Controls.Add(Me.Label4)
        Me.grpLabel.Controls.Add(Me.txtLabelComment)
        Me.grpLabel.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.grpLabel, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.grpLabel, System.Windows.Forms.HelpNavigator.Topic)
        Me.grpLabel.Location = New System.Drawing.Point(8, 432)
        Me.grpLabel.Name = "grpLabel"
        Me.HelpProvider.SetShowHelp(Me.grpLabel, True)
        Me.grpLabel.Size = New System.Drawing.Size(379, 192)
        Me.grpLabel.TabIndex = 100
        Me.grpLabel.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "C&omment:"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(56, 22)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(304, 20)
        Me.txtLabel.TabIndex = 10
        Me.txtLabel.Text = ""
        Me.ToolTip.SetToolTip(Me.txtLabel, "Label to add to the executed file.")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "&Label:"
        '
        'txtLabelComment
        '
        Me.txtLabelComment.Location = New System.Drawing.Point(16, 72)
        Me.txtLabelComment.Multiline = True
        Me.txtLabelComment.Name = "txtLabelComment"
        Me.txtLabelComment.Size = New System.Drawing.Size(344, 112)
        Me.txtLabelComment.TabIndex = 12
        Me.txtLabelComment.Text = ""
        Me.ToolTip.SetToolTip(Me.txtLabelComment, "Comment to add with the label.")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(200, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "All files:"
        '
        'lvwFiles
        '
        Me.lvwFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FileName})
        Me.HelpProvider.SetHelpKeyword(Me.lvwFiles, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe" & _
                "_File.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lvwFiles, System.Windows.Forms.HelpNavigator.Topic)
        Me.lvwFiles.Location = New System.Drawing.Point(200, 24)
        Me.lvwFiles.MultiSelect = False
        Me.lvwFiles.Name = "lvwFiles"
        Me.HelpProvider.SetShowHelp(Me.lvwFiles, True)
        Me.lvwFiles.Size = New System.Drawing.Size(200, 304)
        Me.lvwFiles.SmallImageList = Me.ImageList
        Me.lvwFiles.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwFiles.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.lvwFiles, "List of files in the selected SourceSafe project.")
        Me.lvwFiles.View = System.Windows.Forms.View.Details
        '
        'FileName
        '
        Me.FileName.Text = "File Name"
        Me.FileName.Width = 196
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmManualSSFile
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(402, 672)
        Me.Controls.Add(Me.chkAddLabel)
        Me.Controls.Add(Me.lvwFiles)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkSpecialConfigFile)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnConfigFile)
        Me.Controls.Add(Me.txtConfigFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.trvSSProjects)
        Me.Controls.Add(Me.grpLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManualSSFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Run SourceSafe File"
        Me.grpLabel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
