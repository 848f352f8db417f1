Partial Class frmMonitoringConfigFile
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

    Friend WithEvents lblMonitoringDirectory As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDatabaseType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlDSN As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDSN As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboConnectionType As System.Windows.Forms.ComboBox
    Friend WithEvents txtDSNPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtDSNUsername As System.Windows.Forms.TextBox
    Friend WithEvents pnlSQLServer As System.Windows.Forms.Panel
    Friend WithEvents txtDSNlessServer As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDSNlessSQLServerUsername As System.Windows.Forms.TextBox
    Friend WithEvents chkTrustedConnection As System.Windows.Forms.CheckBox
    Friend WithEvents grpDSNlessLogin As System.Windows.Forms.GroupBox
    Friend WithEvents txtDSNlessDatabase As System.Windows.Forms.TextBox
    Friend WithEvents txtDSNlessSQLServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlDSNless As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnTestConnection As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtMonitoringDirectory As System.Windows.Forms.TextBox
    Friend WithEvents pnlAccess As System.Windows.Forms.Panel
    Friend WithEvents btnDatabaseFileName As System.Windows.Forms.Button
    Friend WithEvents txtDSNlessAccessPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtDSNlessDatabaseFile As System.Windows.Forms.TextBox
    Friend WithEvents txtDSNlessAccessUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnScriptDirectory As System.Windows.Forms.Button
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMonitoringConfigFile))
        Me.lblMonitoringDirectory = New System.Windows.Forms.Label
        Me.pnlDSNless = New System.Windows.Forms.Panel
        Me.pnlAccess = New System.Windows.Forms.Panel
        Me.btnDatabaseFileName = New System.Windows.Forms.Button
        Me.txtDSNlessAccessPassword = New System.Windows.Forms.TextBox
        Me.txtDSNlessDatabaseFile = New System.Windows.Forms.TextBox
        Me.txtDSNlessAccessUsername = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboDatabaseType = New System.Windows.Forms.ComboBox
        Me.pnlSQLServer = New System.Windows.Forms.Panel
        Me.txtDSNlessServer = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkTrustedConnection = New System.Windows.Forms.CheckBox
        Me.grpDSNlessLogin = New System.Windows.Forms.GroupBox
        Me.txtDSNlessSQLServerPassword = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDSNlessSQLServerUsername = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDSNlessDatabase = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlDSN = New System.Windows.Forms.Panel
        Me.txtDSNPassword = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDSNUsername = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDSN = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboConnectionType = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnTestConnection = New System.Windows.Forms.Button
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.txtMonitoringDirectory = New System.Windows.Forms.TextBox
        Me.btnScriptDirectory = New System.Windows.Forms.Button
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlDSNless.SuspendLayout()
        Me.pnlAccess.SuspendLayout()
        Me.pnlSQLServer.SuspendLayout()
        Me.grpDSNlessLogin.SuspendLayout()
        Me.pnlDSN.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMonitoringDirectory
        '
        Me.HelpProvider.SetHelpKeyword(Me.lblMonitoringDirectory, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lblMonitoringDirectory, System.Windows.Forms.HelpNavigator.Topic)
        Me.lblMonitoringDirectory.Location = New System.Drawing.Point(0, 8)
        Me.lblMonitoringDirectory.Name = "lblMonitoringDirectory"
        Me.HelpProvider.SetShowHelp(Me.lblMonitoringDirectory, True)
        Me.lblMonitoringDirectory.Size = New System.Drawing.Size(112, 16)
        Me.lblMonitoringDirectory.TabIndex = 2
        Me.lblMonitoringDirectory.Text = "Monitoring Directory:"
        '
        'pnlDSNless
        '
        Me.pnlDSNless.Controls.Add(Me.pnlSQLServer)
        Me.pnlDSNless.Controls.Add(Me.pnlAccess)
        Me.pnlDSNless.Controls.Add(Me.Label1)
        Me.pnlDSNless.Controls.Add(Me.cboDatabaseType)
        Me.HelpProvider.SetHelpKeyword(Me.pnlDSNless, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.pnlDSNless, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlDSNless.Location = New System.Drawing.Point(0, 64)
        Me.pnlDSNless.Name = "pnlDSNless"
        Me.HelpProvider.SetShowHelp(Me.pnlDSNless, True)
        Me.pnlDSNless.Size = New System.Drawing.Size(344, 208)
        Me.pnlDSNless.TabIndex = 3
        Me.pnlDSNless.Visible = False
        '
        'pnlAccess
        '
        Me.pnlAccess.Controls.Add(Me.btnDatabaseFileName)
        Me.pnlAccess.Controls.Add(Me.txtDSNlessAccessPassword)
        Me.pnlAccess.Controls.Add(Me.txtDSNlessDatabaseFile)
        Me.pnlAccess.Controls.Add(Me.txtDSNlessAccessUsername)
        Me.pnlAccess.Controls.Add(Me.Label17)
        Me.pnlAccess.Controls.Add(Me.Label16)
        Me.pnlAccess.Controls.Add(Me.Label15)
        Me.pnlAccess.Location = New System.Drawing.Point(0, 40)
        Me.pnlAccess.Name = "pnlAccess"
        Me.pnlAccess.Size = New System.Drawing.Size(344, 72)
        Me.pnlAccess.TabIndex = 20
        Me.pnlAccess.Visible = False
        '
        'btnDatabaseFileName
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnDatabaseFileName, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_Access.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnDatabaseFileName, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnDatabaseFileName.Location = New System.Drawing.Point(304, 0)
        Me.btnDatabaseFileName.Name = "btnDatabaseFileName"
        Me.HelpProvider.SetShowHelp(Me.btnDatabaseFileName, True)
        Me.btnDatabaseFileName.Size = New System.Drawing.Size(24, 23)
        Me.btnDatabaseFileName.TabIndex = 7
        Me.btnDatabaseFileName.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnDatabaseFileName, "Browse for the Access database")
        '
        'txtDSNlessAccessPassword
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNlessAccessPassword, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_Access.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNlessAccessPassword, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNlessAccessPassword.Location = New System.Drawing.Point(104, 48)
        Me.txtDSNlessAccessPassword.Name = "txtDSNlessAccessPassword"
        Me.txtDSNlessAccessPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.HelpProvider.SetShowHelp(Me.txtDSNlessAccessPassword, True)
        Me.txtDSNlessAccessPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNlessAccessPassword.TabIndex = 9
        Me.txtDSNlessAccessPassword.Text = ""
        '
        'txtDSNlessDatabaseFile
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNlessDatabaseFile, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_Access.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNlessDatabaseFile, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNlessDatabaseFile.Location = New System.Drawing.Point(104, 0)
        Me.txtDSNlessDatabaseFile.Name = "txtDSNlessDatabaseFile"
        Me.txtDSNlessDatabaseFile.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtDSNlessDatabaseFile, True)
        Me.txtDSNlessDatabaseFile.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNlessDatabaseFile.TabIndex = 21
        Me.txtDSNlessDatabaseFile.TabStop = False
        Me.txtDSNlessDatabaseFile.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSNlessDatabaseFile, "File name of the Access database for the connection.")
        '
        'txtDSNlessAccessUsername
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNlessAccessUsername, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_Access.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNlessAccessUsername, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNlessAccessUsername.Location = New System.Drawing.Point(104, 24)
        Me.txtDSNlessAccessUsername.Name = "txtDSNlessAccessUsername"
        Me.HelpProvider.SetShowHelp(Me.txtDSNlessAccessUsername, True)
        Me.txtDSNlessAccessUsername.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNlessAccessUsername.TabIndex = 8
        Me.txtDSNlessAccessUsername.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSNlessAccessUsername, "Username to use when connecting to the database.")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(48, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 16)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Username:"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(48, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Password:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(48, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Database:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Database Type:"
        '
        'cboDatabaseType
        '
        Me.cboDatabaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDatabaseType.Items.AddRange(New Object() {"Microsoft Access", "Microsoft SQL Server"})
        Me.cboDatabaseType.Location = New System.Drawing.Point(104, 8)
        Me.cboDatabaseType.Name = "cboDatabaseType"
        Me.cboDatabaseType.Size = New System.Drawing.Size(200, 21)
        Me.cboDatabaseType.Sorted = True
        Me.cboDatabaseType.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.cboDatabaseType, "Type of database that will be connected to.")
        '
        'pnlSQLServer
        '
        Me.pnlSQLServer.Controls.Add(Me.txtDSNlessServer)
        Me.pnlSQLServer.Controls.Add(Me.Label9)
        Me.pnlSQLServer.Controls.Add(Me.chkTrustedConnection)
        Me.pnlSQLServer.Controls.Add(Me.grpDSNlessLogin)
        Me.pnlSQLServer.Controls.Add(Me.txtDSNlessDatabase)
        Me.pnlSQLServer.Controls.Add(Me.Label5)
        Me.pnlSQLServer.Location = New System.Drawing.Point(0, 40)
        Me.pnlSQLServer.Name = "pnlSQLServer"
        Me.pnlSQLServer.Size = New System.Drawing.Size(344, 160)
        Me.pnlSQLServer.TabIndex = 4
        Me.pnlSQLServer.Visible = False
        '
        'txtDSNlessServer
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNlessServer, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_SQL_Server.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNlessServer, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNlessServer.Location = New System.Drawing.Point(104, 0)
        Me.txtDSNlessServer.Name = "txtDSNlessServer"
        Me.HelpProvider.SetShowHelp(Me.txtDSNlessServer, True)
        Me.txtDSNlessServer.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNlessServer.TabIndex = 2
        Me.txtDSNlessServer.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSNlessServer, "Name of the server.")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(64, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Server:"
        '
        'chkTrustedConnection
        '
        Me.HelpProvider.SetHelpKeyword(Me.chkTrustedConnection, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_SQL_Server.htm")
        Me.HelpProvider.SetHelpNavigator(Me.chkTrustedConnection, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkTrustedConnection.Location = New System.Drawing.Point(24, 56)
        Me.chkTrustedConnection.Name = "chkTrustedConnection"
        Me.HelpProvider.SetShowHelp(Me.chkTrustedConnection, True)
        Me.chkTrustedConnection.Size = New System.Drawing.Size(128, 24)
        Me.chkTrustedConnection.TabIndex = 4
        Me.chkTrustedConnection.Text = "Trusted Connection"
        Me.ToolTip.SetToolTip(Me.chkTrustedConnection, "Flag indicating if the login will use the Windows login for the user that is logge" & _
                "d onto this machine.")
        '
        'grpDSNlessLogin
        '
        Me.grpDSNlessLogin.Controls.Add(Me.txtDSNlessSQLServerPassword)
        Me.grpDSNlessLogin.Controls.Add(Me.Label4)
        Me.grpDSNlessLogin.Controls.Add(Me.txtDSNlessSQLServerUsername)
        Me.grpDSNlessLogin.Controls.Add(Me.Label3)
        Me.grpDSNlessLogin.Location = New System.Drawing.Point(8, 64)
        Me.grpDSNlessLogin.Name = "grpDSNlessLogin"
        Me.grpDSNlessLogin.Size = New System.Drawing.Size(320, 88)
        Me.grpDSNlessLogin.TabIndex = 16
        Me.grpDSNlessLogin.TabStop = False
        '
        'txtDSNlessSQLServerPassword
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNlessSQLServerPassword, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_SQL_Server.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNlessSQLServerPassword, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNlessSQLServerPassword.Location = New System.Drawing.Point(96, 48)
        Me.txtDSNlessSQLServerPassword.Name = "txtDSNlessSQLServerPassword"
        Me.txtDSNlessSQLServerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.HelpProvider.SetShowHelp(Me.txtDSNlessSQLServerPassword, True)
        Me.txtDSNlessSQLServerPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNlessSQLServerPassword.TabIndex = 6
        Me.txtDSNlessSQLServerPassword.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSNlessSQLServerPassword, "Password to use when connecting.")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(40, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Password:"
        '
        'txtDSNlessSQLServerUsername
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNlessSQLServerUsername, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_SQL_Server.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNlessSQLServerUsername, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNlessSQLServerUsername.Location = New System.Drawing.Point(96, 24)
        Me.txtDSNlessSQLServerUsername.Name = "txtDSNlessSQLServerUsername"
        Me.HelpProvider.SetShowHelp(Me.txtDSNlessSQLServerUsername, True)
        Me.txtDSNlessSQLServerUsername.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNlessSQLServerUsername.TabIndex = 5
        Me.txtDSNlessSQLServerUsername.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSNlessSQLServerUsername, "Username to use when connecting to the database.")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(40, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Username:"
        '
        'txtDSNlessDatabase
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNlessDatabase, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections\Microsoft" & _
                "_SQL_Server.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNlessDatabase, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNlessDatabase.Location = New System.Drawing.Point(104, 24)
        Me.txtDSNlessDatabase.Name = "txtDSNlessDatabase"
        Me.HelpProvider.SetShowHelp(Me.txtDSNlessDatabase, True)
        Me.txtDSNlessDatabase.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNlessDatabase.TabIndex = 3
        Me.txtDSNlessDatabase.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSNlessDatabase, "Database name on the desired server.")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(48, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Database:"
        '
        'pnlDSN
        '
        Me.pnlDSN.Controls.Add(Me.txtDSNPassword)
        Me.pnlDSN.Controls.Add(Me.Label6)
        Me.pnlDSN.Controls.Add(Me.txtDSNUsername)
        Me.pnlDSN.Controls.Add(Me.Label7)
        Me.pnlDSN.Controls.Add(Me.txtDSN)
        Me.pnlDSN.Controls.Add(Me.Label2)
        Me.HelpProvider.SetHelpKeyword(Me.pnlDSN, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.pnlDSN, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlDSN.Location = New System.Drawing.Point(8, 64)
        Me.pnlDSN.Name = "pnlDSN"
        Me.HelpProvider.SetShowHelp(Me.pnlDSN, True)
        Me.pnlDSN.Size = New System.Drawing.Size(328, 100)
        Me.pnlDSN.TabIndex = 4
        Me.pnlDSN.Visible = False
        '
        'txtDSNPassword
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNPassword, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNPassword, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNPassword.Location = New System.Drawing.Point(96, 56)
        Me.txtDSNPassword.Name = "txtDSNPassword"
        Me.txtDSNPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.HelpProvider.SetShowHelp(Me.txtDSNPassword, True)
        Me.txtDSNPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNPassword.TabIndex = 12
        Me.txtDSNPassword.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSNPassword, "Password to use when connecting.")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(40, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Password:"
        '
        'txtDSNUsername
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSNUsername, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSNUsername, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSNUsername.Location = New System.Drawing.Point(96, 32)
        Me.txtDSNUsername.Name = "txtDSNUsername"
        Me.HelpProvider.SetShowHelp(Me.txtDSNUsername, True)
        Me.txtDSNUsername.Size = New System.Drawing.Size(200, 20)
        Me.txtDSNUsername.TabIndex = 11
        Me.txtDSNUsername.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSNUsername, "Username to use when connecting to the database.")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(40, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Username:"
        '
        'txtDSN
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtDSN, "Script_Runner\Configuring_Script_Runner\Config_Files\DSNless_Connections.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtDSN, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtDSN.Location = New System.Drawing.Point(96, 6)
        Me.txtDSN.Name = "txtDSN"
        Me.HelpProvider.SetShowHelp(Me.txtDSN, True)
        Me.txtDSN.Size = New System.Drawing.Size(200, 20)
        Me.txtDSN.TabIndex = 10
        Me.txtDSN.Text = ""
        Me.ToolTip.SetToolTip(Me.txtDSN, "DSN name to use when connecting.")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(64, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "DSN:"
        '
        'Label8
        '
        Me.HelpProvider.SetHelpKeyword(Me.Label8, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.Label8, System.Windows.Forms.HelpNavigator.Topic)
        Me.Label8.Location = New System.Drawing.Point(16, 32)
        Me.Label8.Name = "Label8"
        Me.HelpProvider.SetShowHelp(Me.Label8, True)
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Connection Type:"
        '
        'cboConnectionType
        '
        Me.cboConnectionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HelpProvider.SetHelpKeyword(Me.cboConnectionType, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.cboConnectionType, System.Windows.Forms.HelpNavigator.Topic)
        Me.cboConnectionType.Items.AddRange(New Object() {"DSN", "DSNless"})
        Me.cboConnectionType.Location = New System.Drawing.Point(104, 32)
        Me.cboConnectionType.Name = "cboConnectionType"
        Me.HelpProvider.SetShowHelp(Me.cboConnectionType, True)
        Me.cboConnectionType.Size = New System.Drawing.Size(121, 21)
        Me.cboConnectionType.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.cboConnectionType, "The type of connection to make.")
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.HelpProvider.SetHelpKeyword(Me.btnOK, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnOK, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOK.Location = New System.Drawing.Point(144, 272)
        Me.btnOK.Name = "btnOK"
        Me.HelpProvider.SetShowHelp(Me.btnOK, True)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpProvider.SetHelpKeyword(Me.btnCancel, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnCancel.Location = New System.Drawing.Point(232, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider.SetShowHelp(Me.btnCancel, True)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        '
        'btnTestConnection
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnTestConnection, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnTestConnection, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnTestConnection.Location = New System.Drawing.Point(8, 272)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.HelpProvider.SetShowHelp(Me.btnTestConnection, True)
        Me.btnTestConnection.TabIndex = 13
        Me.btnTestConnection.Text = "Test"
        Me.ToolTip.SetToolTip(Me.btnTestConnection, "Attempt to connect to a database using the entered settings.")
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'txtMonitoringDirectory
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtMonitoringDirectory, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.txtMonitoringDirectory, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtMonitoringDirectory.Location = New System.Drawing.Point(104, 8)
        Me.txtMonitoringDirectory.Name = "txtMonitoringDirectory"
        Me.txtMonitoringDirectory.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.txtMonitoringDirectory, True)
        Me.txtMonitoringDirectory.Size = New System.Drawing.Size(200, 20)
        Me.txtMonitoringDirectory.TabIndex = 16
        Me.txtMonitoringDirectory.Text = ""
        Me.ToolTip.SetToolTip(Me.txtMonitoringDirectory, "Directory for the affected config file.")
        '
        'btnScriptDirectory
        '
        Me.HelpProvider.SetHelpKeyword(Me.btnScriptDirectory, "Script_Runner\Configuring_Script_Runner\Config_Files\Connection_Types.htm")
        Me.HelpProvider.SetHelpNavigator(Me.btnScriptDirectory, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnScriptDirectory.Location = New System.Drawing.Point(304, 8)
        Me.btnScriptDirectory.Name = "btnScriptDirectory"
        Me.HelpProvider.SetShowHelp(Me.btnScriptDirectory, True)
        Me.btnScriptDirectory.Size = New System.Drawing.Size(24, 23)
        Me.btnScriptDirectory.TabIndex = 17
        Me.btnScriptDirectory.Text = "..."
        Me.ToolTip.SetToolTip(Me.btnScriptDirectory, "Browse for config file.")
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'frmMonitoringConfigFile
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(342, 300)
        Me.Controls.Add(Me.btnScriptDirectory)
        Me.Controls.Add(Me.txtMonitoringDirectory)
        Me.Controls.Add(Me.btnTestConnection)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cboConnectionType)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pnlDSNless)
        Me.Controls.Add(Me.lblMonitoringDirectory)
        Me.Controls.Add(Me.pnlDSN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMonitoringConfigFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Config File"
        Me.pnlDSNless.ResumeLayout(False)
        Me.pnlAccess.ResumeLayout(False)
        Me.pnlSQLServer.ResumeLayout(False)
        Me.grpDSNlessLogin.ResumeLayout(False)
        Me.pnlDSN.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
