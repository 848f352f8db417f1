Partial Class frmScriptRunner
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

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rtfErrors As System.Windows.Forms.RichTextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScripts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScriptsMonitoring As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileClearErrorLog As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileClearFileLog As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblActiveThreads As System.Windows.Forms.Label
    Friend WithEvents lblPendingThreads As System.Windows.Forms.Label
    Friend WithEvents lblCompleteThreads As System.Windows.Forms.Label
    Friend WithEvents lstStatus As System.Windows.Forms.ListBox
    Friend WithEvents mnuLogs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLogsViewErrorLog As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLogsViewProcessLog As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLogsViewOutputFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsMonitoringConfigFile As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents lstThreads As System.Windows.Forms.ListBox
    Friend WithEvents mnuScriptsLocateOthers As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScriptsLocateOthersWindowsDirectory As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScriptsLocateOthersWindowsSingleFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScriptsLocateOthersSourceSafeDirectory As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScriptsLocateOthersSourceSafeSingleFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScriptsLocateOthersSourceSafeLogin As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents pcrPending As System.Windows.Forms.PictureBox
    Friend WithEvents pcrActive As System.Windows.Forms.PictureBox
    Friend WithEvents pcrComplete As System.Windows.Forms.PictureBox
    Friend WithEvents mnuFileClearCompletedCounter As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIconContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuNotifyIconRestore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifyIconExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpIndex As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOtherToolsODBCAdministrator As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsOtherQueryAnalyzer As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsOtherProfiler As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScriptsLocateOthersSourceSafe As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScriptsLocateOthersWindows As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmScriptRunner))
        Me.Label4 = New System.Windows.Forms.Label
        Me.rtfErrors = New System.Windows.Forms.RichTextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileClearErrorLog = New System.Windows.Forms.MenuItem
        Me.mnuFileClearFileLog = New System.Windows.Forms.MenuItem
        Me.mnuFileClearCompletedCounter = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuScripts = New System.Windows.Forms.MenuItem
        Me.mnuScriptsLocateOthers = New System.Windows.Forms.MenuItem
        Me.mnuScriptsLocateOthersSourceSafe = New System.Windows.Forms.MenuItem
        Me.mnuScriptsLocateOthersSourceSafeLogin = New System.Windows.Forms.MenuItem
        Me.mnuScriptsLocateOthersSourceSafeDirectory = New System.Windows.Forms.MenuItem
        Me.mnuScriptsLocateOthersSourceSafeSingleFile = New System.Windows.Forms.MenuItem
        Me.mnuScriptsLocateOthersWindows = New System.Windows.Forms.MenuItem
        Me.mnuScriptsLocateOthersWindowsDirectory = New System.Windows.Forms.MenuItem
        Me.mnuScriptsLocateOthersWindowsSingleFile = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuScriptsMonitoring = New System.Windows.Forms.MenuItem
        Me.mnuLogs = New System.Windows.Forms.MenuItem
        Me.mnuLogsViewErrorLog = New System.Windows.Forms.MenuItem
        Me.mnuLogsViewProcessLog = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuLogsViewOutputFile = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuOtherToolsODBCAdministrator = New System.Windows.Forms.MenuItem
        Me.mnuToolsOtherProfiler = New System.Windows.Forms.MenuItem
        Me.mnuToolsOtherQueryAnalyzer = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuToolsOptions = New System.Windows.Forms.MenuItem
        Me.mnuToolsMonitoringConfigFile = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuHelpContents = New System.Windows.Forms.MenuItem
        Me.mnuHelpIndex = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblActiveThreads = New System.Windows.Forms.Label
        Me.lblPendingThreads = New System.Windows.Forms.Label
        Me.lblCompleteThreads = New System.Windows.Forms.Label
        Me.lstStatus = New System.Windows.Forms.ListBox
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.lstThreads = New System.Windows.Forms.ListBox
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.pcrPending = New System.Windows.Forms.PictureBox
        Me.pcrActive = New System.Windows.Forms.PictureBox
        Me.pcrComplete = New System.Windows.Forms.PictureBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIconContextMenu = New System.Windows.Forms.ContextMenu
        Me.mnuNotifyIconRestore = New System.Windows.Forms.MenuItem
        Me.mnuNotifyIconExit = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "File Status:"
        '
        'rtfErrors
        '
        Me.rtfErrors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtfErrors.ForeColor = System.Drawing.Color.Red
        Me.HelpProvider.SetHelpKeyword(Me.rtfErrors, "Script_Runner/Using_Script_Runner/File_Execution_Status/Error_Log_Window.htm")
        Me.HelpProvider.SetHelpNavigator(Me.rtfErrors, System.Windows.Forms.HelpNavigator.Topic)
        Me.HelpProvider.SetHelpString(Me.rtfErrors, "")
        Me.rtfErrors.Location = New System.Drawing.Point(8, 347)
        Me.rtfErrors.Name = "rtfErrors"
        Me.rtfErrors.ReadOnly = True
        Me.HelpProvider.SetShowHelp(Me.rtfErrors, True)
        Me.rtfErrors.Size = New System.Drawing.Size(608, 125)
        Me.rtfErrors.TabIndex = 29
        Me.rtfErrors.Text = ""
        Me.ToolTip.SetToolTip(Me.rtfErrors, "This window shows the errors that have been encountered while processing any the " & _
                "files.")
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuScripts, Me.mnuLogs, Me.mnuTools, Me.MenuItem7})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileClearErrorLog, Me.mnuFileClearFileLog, Me.mnuFileClearCompletedCounter, Me.MenuItem2, Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileClearErrorLog
        '
        Me.mnuFileClearErrorLog.Index = 0
        Me.mnuFileClearErrorLog.Text = "Clear &Error Log"
        '
        'mnuFileClearFileLog
        '
        Me.mnuFileClearFileLog.Index = 1
        Me.mnuFileClearFileLog.Text = "Clear &File Log"
        '
        'mnuFileClearCompletedCounter
        '
        Me.mnuFileClearCompletedCounter.Index = 2
        Me.mnuFileClearCompletedCounter.Text = "Clear &Completed Counter"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 4
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuScripts
        '
        Me.mnuScripts.Index = 1
        Me.mnuScripts.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuScriptsLocateOthers, Me.MenuItem6, Me.mnuScriptsMonitoring})
        Me.mnuScripts.Text = "&Scripts"
        '
        'mnuScriptsLocateOthers
        '
        Me.mnuScriptsLocateOthers.Index = 0
        Me.mnuScriptsLocateOthers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuScriptsLocateOthersSourceSafe, Me.mnuScriptsLocateOthersWindows})
        Me.mnuScriptsLocateOthers.Text = "&Locate Others"
        '
        'mnuScriptsLocateOthersSourceSafe
        '
        Me.mnuScriptsLocateOthersSourceSafe.Index = 0
        Me.mnuScriptsLocateOthersSourceSafe.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuScriptsLocateOthersSourceSafeLogin, Me.mnuScriptsLocateOthersSourceSafeDirectory, Me.mnuScriptsLocateOthersSourceSafeSingleFile})
        Me.mnuScriptsLocateOthersSourceSafe.Text = "&Source Safe"
        '
        'mnuScriptsLocateOthersSourceSafeLogin
        '
        Me.mnuScriptsLocateOthersSourceSafeLogin.Index = 0
        Me.mnuScriptsLocateOthersSourceSafeLogin.Text = "Log&in"
        '
        'mnuScriptsLocateOthersSourceSafeDirectory
        '
        Me.mnuScriptsLocateOthersSourceSafeDirectory.Enabled = False
        Me.mnuScriptsLocateOthersSourceSafeDirectory.Index = 1
        Me.mnuScriptsLocateOthersSourceSafeDirectory.Text = "&Directory"
        '
        'mnuScriptsLocateOthersSourceSafeSingleFile
        '
        Me.mnuScriptsLocateOthersSourceSafeSingleFile.Enabled = False
        Me.mnuScriptsLocateOthersSourceSafeSingleFile.Index = 2
        Me.mnuScriptsLocateOthersSourceSafeSingleFile.Text = "&Single File"
        '
        'mnuScriptsLocateOthersWindows
        '
        Me.mnuScriptsLocateOthersWindows.Index = 1
        Me.mnuScriptsLocateOthersWindows.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuScriptsLocateOthersWindowsDirectory, Me.mnuScriptsLocateOthersWindowsSingleFile})
        Me.mnuScriptsLocateOthersWindows.Text = "&Windows"
        '
        'mnuScriptsLocateOthersWindowsDirectory
        '
        Me.mnuScriptsLocateOthersWindowsDirectory.Index = 0
        Me.mnuScriptsLocateOthersWindowsDirectory.Text = "&Directory"
        '
        'mnuScriptsLocateOthersWindowsSingleFile
        '
        Me.mnuScriptsLocateOthersWindowsSingleFile.Index = 1
        Me.mnuScriptsLocateOthersWindowsSingleFile.Text = "&Single File"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "-"
        '
        'mnuScriptsMonitoring
        '
        Me.mnuScriptsMonitoring.Index = 2
        Me.mnuScriptsMonitoring.Text = "&Monitoring"
        '
        'mnuLogs
        '
        Me.mnuLogs.Index = 2
        Me.mnuLogs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLogsViewErrorLog, Me.mnuLogsViewProcessLog, Me.MenuItem3, Me.mnuLogsViewOutputFile})
        Me.mnuLogs.Text = "&Logs"
        '
        'mnuLogsViewErrorLog
        '
        Me.mnuLogsViewErrorLog.Index = 0
        Me.mnuLogsViewErrorLog.Text = "View &Error Log"
        '
        'mnuLogsViewProcessLog
        '
        Me.mnuLogsViewProcessLog.Index = 1
        Me.mnuLogsViewProcessLog.Text = "View &Process Log"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'mnuLogsViewOutputFile
        '
        Me.mnuLogsViewOutputFile.Index = 3
        Me.mnuLogsViewOutputFile.Text = "View &Output File"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 3
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem4, Me.mnuToolsOptions, Me.mnuToolsMonitoringConfigFile})
        Me.mnuTools.Text = "&Tools"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOtherToolsODBCAdministrator, Me.mnuToolsOtherProfiler, Me.mnuToolsOtherQueryAnalyzer})
        Me.MenuItem8.Text = "Othe&r"
        '
        'mnuOtherToolsODBCAdministrator
        '
        Me.mnuOtherToolsODBCAdministrator.Index = 0
        Me.mnuOtherToolsODBCAdministrator.Text = "&ODBC Administrator"
        '
        'mnuToolsOtherProfiler
        '
        Me.mnuToolsOtherProfiler.Index = 1
        Me.mnuToolsOtherProfiler.Text = "&Profiler"
        '
        'mnuToolsOtherQueryAnalyzer
        '
        Me.mnuToolsOtherQueryAnalyzer.Index = 2
        Me.mnuToolsOtherQueryAnalyzer.Text = "&Query Analyzer"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'mnuToolsOptions
        '
        Me.mnuToolsOptions.Index = 2
        Me.mnuToolsOptions.Text = "&Options"
        '
        'mnuToolsMonitoringConfigFile
        '
        Me.mnuToolsMonitoringConfigFile.Index = 3
        Me.mnuToolsMonitoringConfigFile.Text = "&Config Files"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpAbout})
        Me.MenuItem7.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Index = 0
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Index = 1
        Me.mnuHelpIndex.Text = "&Index"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 2
        Me.mnuHelpAbout.Text = "&About"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 331)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Error Log"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(280, 16)
        Me.Label2.Name = "Label2"
        Me.HelpProvider.SetShowHelp(Me.Label2, False)
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Active:"
        Me.ToolTip.SetToolTip(Me.Label2, "The number of files that are being processed. Clicking on the number or image bes" & _
                "ide will display the information for each file being processed.")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(464, 16)
        Me.Label3.Name = "Label3"
        Me.HelpProvider.SetShowHelp(Me.Label3, False)
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Complete:"
        Me.ToolTip.SetToolTip(Me.Label3, "The number of files that have been processed. Clicking on the number or image bes" & _
                "ide will display the information for each file processed.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(80, 16)
        Me.Label5.Name = "Label5"
        Me.HelpProvider.SetShowHelp(Me.Label5, False)
        Me.Label5.Size = New System.Drawing.Size(49, 16)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Pending:"
        Me.ToolTip.SetToolTip(Me.Label5, "The number of files that are waiting to be processed. Clicking on the number or i" & _
                "mage beside will display the information for each file waiting to be processed.")
        '
        'lblActiveThreads
        '
        Me.lblActiveThreads.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblActiveThreads.Location = New System.Drawing.Point(344, 16)
        Me.lblActiveThreads.Name = "lblActiveThreads"
        Me.HelpProvider.SetShowHelp(Me.lblActiveThreads, False)
        Me.lblActiveThreads.Size = New System.Drawing.Size(80, 16)
        Me.lblActiveThreads.TabIndex = 34
        Me.lblActiveThreads.Text = "0"
        Me.ToolTip.SetToolTip(Me.lblActiveThreads, "The number of files that are being processed. Clicking on the number or image bes" & _
                "ide will display the information for each file being processed.")
        '
        'lblPendingThreads
        '
        Me.lblPendingThreads.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPendingThreads.Location = New System.Drawing.Point(152, 16)
        Me.lblPendingThreads.Name = "lblPendingThreads"
        Me.HelpProvider.SetShowHelp(Me.lblPendingThreads, False)
        Me.lblPendingThreads.Size = New System.Drawing.Size(80, 16)
        Me.lblPendingThreads.TabIndex = 35
        Me.lblPendingThreads.Text = "0"
        Me.ToolTip.SetToolTip(Me.lblPendingThreads, "The number of files that are waiting to be processed. Clicking on the number or i" & _
                "mage beside will display the information for each file waiting to be processed.")
        '
        'lblCompleteThreads
        '
        Me.lblCompleteThreads.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCompleteThreads.Location = New System.Drawing.Point(544, 16)
        Me.lblCompleteThreads.Name = "lblCompleteThreads"
        Me.HelpProvider.SetShowHelp(Me.lblCompleteThreads, False)
        Me.lblCompleteThreads.Size = New System.Drawing.Size(80, 16)
        Me.lblCompleteThreads.TabIndex = 36
        Me.lblCompleteThreads.Text = "0"
        Me.ToolTip.SetToolTip(Me.lblCompleteThreads, "The number of files that have been processed. Clicking on the number or image bes" & _
                "ide will display the information for each file processed.")
        '
        'lstStatus
        '
        Me.lstStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider.SetHelpKeyword(Me.lstStatus, "Script_Runner\Using_Script_Runner\File_Execution_Status\File_Status_Window.htm")
        Me.HelpProvider.SetHelpNavigator(Me.lstStatus, System.Windows.Forms.HelpNavigator.Topic)
        Me.lstStatus.HorizontalScrollbar = True
        Me.lstStatus.Location = New System.Drawing.Point(8, 32)
        Me.lstStatus.Name = "lstStatus"
        Me.HelpProvider.SetShowHelp(Me.lstStatus, True)
        Me.lstStatus.Size = New System.Drawing.Size(608, 251)
        Me.lstStatus.TabIndex = 37
        Me.ToolTip.SetToolTip(Me.lstStatus, "This window shows the progess for each file that is being executed or has been ex" & _
                "ecuted.")
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Script_Runner.chm"
        '
        'lstThreads
        '
        Me.lstThreads.Location = New System.Drawing.Point(320, 288)
        Me.lstThreads.Name = "lstThreads"
        Me.lstThreads.Size = New System.Drawing.Size(296, 134)
        Me.lstThreads.TabIndex = 38
        Me.lstThreads.Visible = False
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'pcrPending
        '
        Me.pcrPending.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcrPending.Location = New System.Drawing.Point(128, 16)
        Me.pcrPending.Name = "pcrPending"
        Me.pcrPending.Size = New System.Drawing.Size(24, 16)
        Me.pcrPending.TabIndex = 39
        Me.pcrPending.TabStop = False
        Me.ToolTip.SetToolTip(Me.pcrPending, "The number of files that are waiting to be processed. Clicking on the number or i" & _
                "mage beside will display the information for each file waiting to be processed.")
        '
        'pcrActive
        '
        Me.pcrActive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcrActive.Location = New System.Drawing.Point(320, 16)
        Me.pcrActive.Name = "pcrActive"
        Me.pcrActive.Size = New System.Drawing.Size(24, 16)
        Me.pcrActive.TabIndex = 40
        Me.pcrActive.TabStop = False
        Me.ToolTip.SetToolTip(Me.pcrActive, "The number of files that are being processed. Clicking on the number or image bes" & _
                "ide will display the information for each file being processed.")
        '
        'pcrComplete
        '
        Me.pcrComplete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcrComplete.Location = New System.Drawing.Point(520, 16)
        Me.pcrComplete.Name = "pcrComplete"
        Me.pcrComplete.Size = New System.Drawing.Size(24, 16)
        Me.pcrComplete.TabIndex = 41
        Me.pcrComplete.TabStop = False
        Me.ToolTip.SetToolTip(Me.pcrComplete, "The number of files that have been processed. Clicking on the number or image bes" & _
                "ide will display the information for each file processed.")
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Me.NotifyIconContextMenu
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Script Runner"
        '
        'NotifyIconContextMenu
        '
        Me.NotifyIconContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNotifyIconRestore, Me.mnuNotifyIconExit})
        '
        'mnuNotifyIconRestore
        '
        Me.mnuNotifyIconRestore.Index = 0
        Me.mnuNotifyIconRestore.Text = "Restore"
        '
        'mnuNotifyIconExit
        '
        Me.mnuNotifyIconExit.Index = 1
        Me.mnuNotifyIconExit.Text = "Exit"
        '
        'frmScriptRunner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(624, 478)
        Me.Controls.Add(Me.pcrComplete)
        Me.Controls.Add(Me.pcrActive)
        Me.Controls.Add(Me.pcrPending)
        Me.Controls.Add(Me.lstThreads)
        Me.Controls.Add(Me.lstStatus)
        Me.Controls.Add(Me.lblCompleteThreads)
        Me.Controls.Add(Me.lblPendingThreads)
        Me.Controls.Add(Me.lblActiveThreads)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rtfErrors)
        Me.Controls.Add(Me.Label4)
        Me.HelpButton = True
        Me.HelpProvider.SetHelpKeyword(Me, "Script_Runner\Using_Script_Runner\File_Execution_Status.htm")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmScriptRunner"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Script Runner Trial Version"
        Me.ResumeLayout(False)

    End Sub

End Class
