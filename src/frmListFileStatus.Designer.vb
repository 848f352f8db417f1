<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListFileStatus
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents trvFiles As System.Windows.Forms.TreeView
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFileText As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblManualScript As System.Windows.Forms.Label
    Friend WithEvents lblErrorEncountered As System.Windows.Forms.Label
    Friend WithEvents lblOutputDirectory As System.Windows.Forms.Label
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblBatches As System.Windows.Forms.Label
    Friend WithEvents lblResultsets As System.Windows.Forms.Label
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmListFileStatus))
        Me.trvFiles = New System.Windows.Forms.TreeView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblErrorEncountered = New System.Windows.Forms.Label
        Me.lblOutputDirectory = New System.Windows.Forms.Label
        Me.lblDuration = New System.Windows.Forms.Label
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.lblFilename = New System.Windows.Forms.Label
        Me.lblBatches = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblResultsets = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtFileText = New System.Windows.Forms.TextBox
        Me.lblManualScript = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'trvFiles
        '
        Me.trvFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.trvFiles, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.trvFiles, System.Windows.Forms.HelpNavigator.Topic)
        Me.trvFiles.ImageIndex = -1
        Me.trvFiles.Location = New System.Drawing.Point(0, 24)
        Me.trvFiles.Name = "trvFiles"
        Me.trvFiles.SelectedImageIndex = -1
        Me.HelpProvider.SetShowHelp(Me.trvFiles, True)
        Me.trvFiles.Size = New System.Drawing.Size(356, 416)
        Me.trvFiles.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.trvFiles, "List of the files that are in the selected status.")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Executed Files"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label2, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(364, 24)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "FileName:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label3, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label3, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label3.Location = New System.Drawing.Point(364, 112)
        Me.Label3.Name = "Label3"
        Me.HelpProvider.SetShowHelp(Me.Label3, True)
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Start Time:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label4, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label4, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label4.Location = New System.Drawing.Point(364, 136)
        Me.Label4.Name = "Label4"
        Me.HelpProvider.SetShowHelp(Me.Label4, True)
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Duration:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label6, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label6, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label6.Location = New System.Drawing.Point(364, 56)
        Me.Label6.Name = "Label6"
        Me.HelpProvider.SetShowHelp(Me.Label6, True)
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Output Directory:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label5, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label5, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label5.Location = New System.Drawing.Point(364, 208)
        Me.Label5.Name = "Label5"
        Me.HelpProvider.SetShowHelp(Me.Label5, True)
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Error Encountered:"
        '
        'lblErrorEncountered
        '
        Me.lblErrorEncountered.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lblErrorEncountered, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblErrorEncountered, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblErrorEncountered.Location = New System.Drawing.Point(468, 208)
        Me.lblErrorEncountered.Name = "lblErrorEncountered"
        Me.HelpProvider.SetShowHelp(Me.lblErrorEncountered, True)
        Me.lblErrorEncountered.Size = New System.Drawing.Size(288, 16)
        Me.lblErrorEncountered.TabIndex = 12
        Me.ToolTip.SetToolTip(Me.lblErrorEncountered, "Indicates whether any errors were encountered. ")
        '
        'lblOutputDirectory
        '
        Me.lblOutputDirectory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lblOutputDirectory, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblOutputDirectory, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblOutputDirectory.Location = New System.Drawing.Point(468, 56)
        Me.lblOutputDirectory.Name = "lblOutputDirectory"
        Me.HelpProvider.SetShowHelp(Me.lblOutputDirectory, True)
        Me.lblOutputDirectory.Size = New System.Drawing.Size(288, 24)
        Me.lblOutputDirectory.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.lblOutputDirectory, "Directory containing the output files from the selected file.")
        '
        'lblDuration
        '
        Me.lblDuration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lblDuration, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblDuration, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblDuration.Location = New System.Drawing.Point(468, 136)
        Me.lblDuration.Name = "lblDuration"
        Me.HelpProvider.SetShowHelp(Me.lblDuration, True)
        Me.lblDuration.Size = New System.Drawing.Size(288, 16)
        Me.lblDuration.TabIndex = 10
        Me.ToolTip.SetToolTip(Me.lblDuration, "The amount of time that the selected file required to finish.")
        '
        'lblStartTime
        '
        Me.lblStartTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lblStartTime, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblStartTime, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblStartTime.Location = New System.Drawing.Point(468, 112)
        Me.lblStartTime.Name = "lblStartTime"
        Me.HelpProvider.SetShowHelp(Me.lblStartTime, True)
        Me.lblStartTime.Size = New System.Drawing.Size(288, 16)
        Me.lblStartTime.TabIndex = 9
        Me.ToolTip.SetToolTip(Me.lblStartTime, "Time that the selected file started being processed.")
        '
        'lblFilename
        '
        Me.lblFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lblFilename, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblFilename, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblFilename.Location = New System.Drawing.Point(468, 24)
        Me.lblFilename.Name = "lblFilename"
        Me.HelpProvider.SetShowHelp(Me.lblFilename, True)
        Me.lblFilename.Size = New System.Drawing.Size(288, 24)
        Me.lblFilename.TabIndex = 8
        Me.ToolTip.SetToolTip(Me.lblFilename, "Original file name of the selected file.")
        '
        'lblBatches
        '
        Me.lblBatches.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lblBatches, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblBatches, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblBatches.Location = New System.Drawing.Point(468, 160)
        Me.lblBatches.Name = "lblBatches"
        Me.HelpProvider.SetShowHelp(Me.lblBatches, True)
        Me.lblBatches.Size = New System.Drawing.Size(288, 16)
        Me.lblBatches.TabIndex = 14
        Me.ToolTip.SetToolTip(Me.lblBatches, "Number of batches that were contained in the selectedfile.")
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label8, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label8, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label8.Location = New System.Drawing.Point(364, 160)
        Me.Label8.Name = "Label8"
        Me.HelpProvider.SetShowHelp(Me.Label8, True)
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Batches:"
        '
        'lblResultsets
        '
        Me.lblResultsets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lblResultsets, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblResultsets, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblResultsets.Location = New System.Drawing.Point(468, 184)
        Me.lblResultsets.Name = "lblResultsets"
        Me.HelpProvider.SetShowHelp(Me.lblResultsets, True)
        Me.lblResultsets.Size = New System.Drawing.Size(288, 16)
        Me.lblResultsets.TabIndex = 16
        Me.ToolTip.SetToolTip(Me.lblResultsets, "Number resultsets that were returned from the selected file.")
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label10, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label10, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label10.Location = New System.Drawing.Point(364, 184)
        Me.Label10.Name = "Label10"
        Me.HelpProvider.SetShowHelp(Me.Label10, True)
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Resultsets:"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.HelpProvider.SetHelpKeyword(Me.btnOk, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnOk, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOk.Location = New System.Drawing.Point(684, 416)
        Me.btnOk.Name = "btnOk"
        Me.HelpProvider.SetShowHelp(Me.btnOk, True)
        Me.btnOk.TabIndex = 17
        Me.btnOk.Text = "OK"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label7, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label7, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label7.Location = New System.Drawing.Point(364, 232)
        Me.Label7.Name = "Label7"
        Me.HelpProvider.SetShowHelp(Me.Label7, True)
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "File Text:"
        '
        'txtFileText
        '
        Me.txtFileText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.txtFileText, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtFileText, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtFileText.Location = New System.Drawing.Point(412, 232)
        Me.txtFileText.Multiline = True
        Me.txtFileText.Name = "txtFileText"
        Me.txtFileText.ReadOnly = True
        Me.txtFileText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.HelpProvider.SetShowHelp(Me.txtFileText, True)
        Me.txtFileText.Size = New System.Drawing.Size(344, 160)
        Me.txtFileText.TabIndex = 19
        Me.txtFileText.Text = ""
        Me.ToolTip.SetToolTip(Me.txtFileText, "The text contained in the selected file.")
        '
        'lblManualScript
        '
        Me.lblManualScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lblManualScript, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblManualScript, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblManualScript.Location = New System.Drawing.Point(468, 88)
        Me.lblManualScript.Name = "lblManualScript"
        Me.HelpProvider.SetShowHelp(Me.lblManualScript, True)
        Me.lblManualScript.Size = New System.Drawing.Size(288, 16)
        Me.lblManualScript.TabIndex = 21
        Me.ToolTip.SetToolTip(Me.lblManualScript, "Indicated if the file was manually executed.")
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.Label11, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label11, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label11.Location = New System.Drawing.Point(364, 88)
        Me.Label11.Name = "Label11"
        Me.HelpProvider.SetShowHelp(Me.Label11, True)
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Manual Script:"
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmListFileStatus
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(762, 448)
        Me.Controls.Add(Me.lblManualScript)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtFileText)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblResultsets)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblBatches)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblErrorEncountered)
        Me.Controls.Add(Me.lblOutputDirectory)
        Me.Controls.Add(Me.lblDuration)
        Me.Controls.Add(Me.lblStartTime)
        Me.Controls.Add(Me.lblFilename)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.trvFiles)
        Me.HelpProvider.SetHelpKeyword(Me, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Execution_Status_Inform" & _
                "ation.htm")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmListFileStatus"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmListFileStatus"
        Me.ResumeLayout(False)

    End Sub

End Class
