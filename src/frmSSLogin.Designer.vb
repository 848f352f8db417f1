Partial Public Class frmSSLogin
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
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSSLogin))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Enabled = False
        Me.HelpProvider.SetHelpKeyword(Me.btnOK, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_" & _
                "Login.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnOK, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOK.Location = New System.Drawing.Point(16, 96)
        Me.btnOK.Name = "btnOK"
        Me.HelpProvider.SetShowHelp(Me.btnOK, True)
        Me.btnOK.Size = New System.Drawing.Size(64, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpProvider.SetHelpKeyword(Me.btnCancel, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_L" & _
                "ogin.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnCancel.Location = New System.Drawing.Point(112, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider.SetShowHelp(Me.btnCancel, True)
        Me.btnCancel.Size = New System.Drawing.Size(56, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        '
        'Label1
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label1, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_L" & _
                "ogin.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label1, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.HelpProvider.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Username:"
        '
        'txtUsername
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtUsername, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_L" & _
                "ogin.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtUsername, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtUsername.Location = New System.Drawing.Point(72, 8)
        Me.txtUsername.Name = "txtUsername"
        Me.HelpProvider.SetShowHelp(Me.txtUsername, True)
        Me.txtUsername.Size = New System.Drawing.Size(200, 20)
        Me.txtUsername.TabIndex = 1
        Me.txtUsername.Text = ""
        Me.ToolTip.SetToolTip(Me.txtUsername, "Username to use when logging into SourceSafe.")
        '
        'txtPassword
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtPassword, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_L" & _
                "ogin.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtPassword, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtPassword.Location = New System.Drawing.Point(72, 32)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.HelpProvider.SetShowHelp(Me.txtPassword, True)
        Me.txtPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.Text = ""
        Me.ToolTip.SetToolTip(Me.txtPassword, "Password to use when logging into SourceSafe.")
        '
        'Label2
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label2, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_L" & _
                "ogin.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label2, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Password:"
        '
        'txtDatabase
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDatabase, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_L" & _
                "ogin.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDatabase, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDatabase.Location = New System.Drawing.Point(72, 62)
        Me.txtDatabase.Name = "txtDatabase"
        Me.HelpProvider.SetShowHelp(Me.txtDatabase, True)
        Me.txtDatabase.Size = New System.Drawing.Size(128, 20)
        Me.txtDatabase.TabIndex = 5
        Me.txtDatabase.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDatabase, "SourceSafe database to log in to.")
        '
        'Label3
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label3, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_L" & _
                "ogin.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label3, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label3.Location = New System.Drawing.Point(8, 65)
        Me.Label3.Name = "Label3"
        Me.HelpProvider.SetShowHelp(Me.Label3, True)
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "&Database:"
        '
        'btnBrowse
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnBrowse, "Script_Runner\Using_Script_Runner\Manually_Executing_SourceSafe_Files\SourceSafe_L" & _
                "ogin.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnBrowse, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnBrowse.Location = New System.Drawing.Point(208, 59)
        Me.btnBrowse.Name = "btnBrowse"
        Me.HelpProvider.SetShowHelp(Me.btnBrowse, True)
        Me.btnBrowse.Size = New System.Drawing.Size(64, 23)
        Me.btnBrowse.TabIndex = 6
        Me.btnBrowse.Text = "&Browse"
        Me.ToolTip.SetToolTip(Me.btnBrowse, "Search for SourceSafe database.")
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmSSLogin
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(280, 126)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtDatabase)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSSLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visual SourceSafe Login"
        Me.ResumeLayout(False)

    End Sub

End Class
