Partial Class frmManualSSProjectRetreval
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblDisplay As System.Windows.Forms.Label
    Friend WithEvents lblRetrievedFiles As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFileRetrieved As System.Windows.Forms.Label
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDisplay = New System.Windows.Forms.Label
        Me.lblRetrievedFiles = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblFileRetrieved = New System.Windows.Forms.Label
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lblDisplay
        '
        Me.HelpProvider.SetHelpKeyword(Me.lblDisplay, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_Pr" & _
                "oject_Retrieval.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblDisplay, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblDisplay.Location = New System.Drawing.Point(0, 40)
        Me.lblDisplay.Name = "lblDisplay"
        Me.HelpProvider.SetShowHelp(Me.lblDisplay, True)
        Me.lblDisplay.Size = New System.Drawing.Size(296, 40)
        Me.lblDisplay.TabIndex = 0
        Me.lblDisplay.Text = "Label1"
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRetrievedFiles
        '
        Me.HelpProvider.SetHelpKeyword(Me.lblRetrievedFiles, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_Pr" & _
                "oject_Retrieval.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblRetrievedFiles, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblRetrievedFiles.Location = New System.Drawing.Point(80, 120)
        Me.lblRetrievedFiles.Name = "lblRetrievedFiles"
        Me.HelpProvider.SetShowHelp(Me.lblRetrievedFiles, True)
        Me.lblRetrievedFiles.Size = New System.Drawing.Size(216, 16)
        Me.lblRetrievedFiles.TabIndex = 2
        '
        'btnCancel
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnCancel, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_Pr" & _
                "oject_Retrieval.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnCancel.Location = New System.Drawing.Point(112, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider.SetShowHelp(Me.btnCancel, True)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'Label2
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label2, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_Pr" & _
                "oject_Retrieval.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(0, 120)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Files Retrieved:"
        '
        'Label1
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label1, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_Pr" & _
                "oject_Retrieval.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label1, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label1.Location = New System.Drawing.Point(0, 96)
        Me.Label1.Name = "Label1"
        Me.HelpProvider.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "File Retrieved:"
        '
        'lblFileRetrieved
        '
        Me.lblFileRetrieved.AutoSize = True
        Me.HelpProvider.SetHelpKeyword(Me.lblFileRetrieved, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_Pr" & _
                "oject_Retrieval.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblFileRetrieved, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblFileRetrieved.Location = New System.Drawing.Point(80, 96)
        Me.lblFileRetrieved.Name = "lblFileRetrieved"
        Me.HelpProvider.SetShowHelp(Me.lblFileRetrieved, True)
        Me.lblFileRetrieved.Size = New System.Drawing.Size(0, 16)
        Me.lblFileRetrieved.TabIndex = 5
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmManualSSProjectRetreval
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblFileRetrieved)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblRetrievedFiles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblDisplay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider.SetHelpKeyword(Me, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Project_Retrieval.htm")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManualSSProjectRetreval"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmManualSSProjectRetreval"
        Me.ResumeLayout(False)

    End Sub

End Class
