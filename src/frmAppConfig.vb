' Edits the application's settings in Settings.XML beside the executable, through a dialog whose
' tree view switches among three panels. Load reads each leaf through XMLConfig into the controls.
' Before that, it warns and offers to close when the file's USEDBY marker is not APPLICATION.
' ValidateFields checks every entry in one pass and flags each bad one through errPrvdr. The
' Validating handlers re-run it as focus moves, btnOk_Click runs it before rewriting every branch
' and leaf, and the Closing handler runs it again to block an OK close. The branch and leaf names
' written must match those read, or settings will not round-trip.
Option Explicit On

Partial Class frmAppConfig

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shows exactly one of the three panels, chosen by the exact text of the selected node. A node
    ''' with any other text leaves the panels as they were.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Select Case e.Node.Text

            Case "Monitoring Service"
                pnlMonitoringService.Visible = True
                pnlLogging.Visible = False
                pnlDatabaseSettings.Visible = False

            Case "Logging"
                pnlMonitoringService.Visible = False
                pnlLogging.Visible = True
                pnlDatabaseSettings.Visible = False

            Case "Database Settings"
                pnlMonitoringService.Visible = False
                pnlLogging.Visible = False
                pnlDatabaseSettings.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' Fills every control from Settings.XML. The visibility set first matches the Monitoring
    ''' Service node, so one panel shows before any node is picked.
    ''' </summary>
    Private Sub frmAppConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Display multiple panels with a TreeView to emulate the new Office 2007 option screens.

        Dim theLeafValue As String

        pnlMonitoringService.Visible = True

        pnlLogging.Visible = False

        pnlDatabaseSettings.Visible = False

        'Make sure that we're editing the right config file.  
        'This is the option screens for the Application and not the Monitoring Service.
        If XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "CONFIGFILEUSAGE", "USEDBY", "NotFound") <> "APPLICATION" Then
            'We must be in a Monitoring Service config file.
            If MsgBox("WARNING:" & vbNewLine & "This config file is not for this application." & vbNewLine & _
                        "Modifying this file could cause errors in another program." & vbNewLine & vbNewLine & _
                        "Would you want to proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Incorrect config file.") = MsgBoxResult.No Then
                ' Answering No closes the form, and Exit Sub skips reading any settings into the
                ' controls.
                Me.Close()
                Exit Sub
            End If
        End If

        'Read the existing config file and populate the variables.
        txtMonitoringPath.Text = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", "NotFound")

        ' Boolean leaves hold the text CStr gives a Boolean, True or False, which CType turns back
        ' here.
        theLeafValue = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "MONITORINGSERVICE", "INCLUDESUBDIRECTORIES", "")
        ' An empty or missing leaf falls back to unchecked. Text other than True/False or a number
        ' throws InvalidCastException from CType.
        If theLeafValue = vbNullString Then
            chkIncludeSubDirectories.Checked = False
        Else
            chkIncludeSubDirectories.Checked = CType(theLeafValue, Boolean)
        End If

        txtOutputPath.Text = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "MONITORINGSERVICE", "OUTPUTPATH", "NotFound")


        'Error logging options and path.
        theLeafValue = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "ERRORLOGGING", "LOG", "")
        If theLeafValue = vbNullString Then
            chkLogErrors.Checked = False
        Else
            chkLogErrors.Checked = CType(theLeafValue, Boolean)
        End If

        ' The path is loaded whether or not error logging is on, so a stored path survives while
        ' the checkbox is clear.
        txtErrorLogPath.Text = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "ERRORLOGGING", "PATH", "NotFound")

        'Script processing options and path.
        theLeafValue = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "PROCESSLOGGING", "LOG", "")
        ' The process logging flag only decides whether ValidateFields requires the processing log
        ' path.
        If theLeafValue = vbNullString Then
            chkLogProcessing.Checked = False
        Else
            chkLogProcessing.Checked = CType(theLeafValue, Boolean)
        End If

        txtProcessingLogPath.Text = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "PROCESSLOGGING", "PATH", "NotFound")

        'Database settings.
        theLeafValue = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "DATABASESETTINGS", "BATCHSEPERATOR", "")
        ' An empty or missing leaf falls back to "GO", the same default the designer sets.
        If theLeafValue = vbNullString Then
            txtbatchSeperator.Text = "GO"
        Else
            txtbatchSeperator.Text = theLeafValue
        End If

        theLeafValue = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "DATABASESETTINGS", "COMMANDTIMEOUT", "")
        If theLeafValue = vbNullString Then
            ' An empty or missing leaf falls back to 30, the same default the designer sets.
            nudCommandTimeout.Value = 30
        Else
            ' Non-numeric text throws InvalidCastException from CType. A number outside the
            ' control's Minimum and Maximum throws ArgumentOutOfRangeException when assigned to
            ' Value.
            nudCommandTimeout.Value = CType(theLeafValue, Decimal)
        End If

        theLeafValue = XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "DATABASESETTINGS", "TIMEBATCHEXECUTION", "")
        If theLeafValue = vbNullString Then
            chkTimeBatchExecution.Checked = False
        Else
            chkTimeBatchExecution.Checked = CType(theLeafValue, Boolean)
        End If
    End Sub

    ''' <summary>
    ''' Only an OK result replaces the text, so cancelling the dialog keeps the current path.
    ''' Starting at My Computer lets any drive be picked.
    ''' </summary>
    Private Sub btnMonitoringPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonitoringPath.Click
        Dim fbdMonitoringPath As New System.Windows.Forms.FolderBrowserDialog

        fbdMonitoringPath.RootFolder = Environment.SpecialFolder.MyComputer
        fbdMonitoringPath.Description = "Please select the directory to monitor for new scripts."

        If fbdMonitoringPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtMonitoringPath.Text = fbdMonitoringPath.SelectedPath
        End If

        fbdMonitoringPath = Nothing

    End Sub

    ''' <summary>
    ''' A folder chosen here still goes through the subdirectory test in ValidateFields when focus
    ''' moves or OK is pressed.
    ''' </summary>
    Private Sub btnOutputPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputPath.Click
        Dim fbdOutputPath As New System.Windows.Forms.FolderBrowserDialog

        fbdOutputPath.RootFolder = Environment.SpecialFolder.MyComputer
        fbdOutputPath.Description = "Please select the directory to store the results from the executed scripts."

        If fbdOutputPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtOutputPath.Text = fbdOutputPath.SelectedPath
        End If

        fbdOutputPath = Nothing
    End Sub

    ''' <summary>
    ''' The processing log path is only checked by ValidateFields while chkLogProcessing is ticked.
    ''' </summary>
    Private Sub btnProcessingLogPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessingLogPath.Click
        Dim fbdProcessingLogPath As New System.Windows.Forms.FolderBrowserDialog

        fbdProcessingLogPath.RootFolder = Environment.SpecialFolder.MyComputer
        fbdProcessingLogPath.Description = "Please select the directory to store the processing logs."

        If fbdProcessingLogPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtProcessingLogPath.Text = fbdProcessingLogPath.SelectedPath
        End If

        fbdProcessingLogPath = Nothing

    End Sub

    ''' <summary>
    ''' The error log path is only checked by ValidateFields while chkLogErrors is ticked.
    ''' </summary>
    Private Sub btnErrorLogPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErrorLogPath.Click
        Dim fbdErrorLogPath As New System.Windows.Forms.FolderBrowserDialog

        fbdErrorLogPath.RootFolder = Environment.SpecialFolder.MyComputer
        fbdErrorLogPath.Description = "Please select the directory to store the error logs."

        If fbdErrorLogPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtErrorLogPath.Text = fbdErrorLogPath.SelectedPath
        End If

        fbdErrorLogPath = Nothing

    End Sub

    ''' <summary>
    ''' Closes without writing anything. The Closing handler validates only when DialogResult is OK.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes only when every check passes. On failure, the error icons set by ValidateFields stay
    ''' shown and the file is left untouched.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim theConfigFile As String         'The name of the XML config file.

        If ValidateFields() = True Then
            ' The whole file is rebuilt from the controls, each branch created before the leaves
            ' under it. It uses the same branch and leaf names Load reads, including the
            ' BATCHSEPERATOR spelling.
            theConfigFile = Application.StartupPath & "\Settings.XML"
            'Create the xml config file.
            XMLConfig.CreateConfigFile(theConfigFile, "PARAMETERS")

            'Create the ConfigFileUseage node. 
            XMLConfig.CreateBranch(theConfigFile, "PARAMETERS", "CONFIGFILEUSAGE")
            ' Marking the file APPLICATION is what lets Load open it next time without the
            ' wrong-file warning.
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "CONFIGFILEUSAGE", "USEDBY", "APPLICATION")

            'Create the Monitoring Service Node.
            XMLConfig.CreateBranch(theConfigFile, "PARAMETERS", "MONITORINGSERVICE")
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", txtMonitoringPath.Text)
            ' CStr of a Boolean gives True or False, the text Load turns back with CType.
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "MONITORINGSERVICE", "INCLUDESUBDIRECTORIES", CStr(chkIncludeSubDirectories.Checked))
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "MONITORINGSERVICE", "OUTPUTPATH", txtOutputPath.Text)


            'Create the error logging node.
            XMLConfig.CreateBranch(theConfigFile, "PARAMETERS", "ERRORLOGGING")
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "ERRORLOGGING", "LOG", CStr(chkLogErrors.Checked))
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "ERRORLOGGING", "PATH", txtErrorLogPath.Text)

            'Create the file processing node
            XMLConfig.CreateBranch(theConfigFile, "PARAMETERS", "PROCESSLOGGING")
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "PROCESSLOGGING", "LOG", CStr(chkLogProcessing.Checked))
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "PROCESSLOGGING", "PATH", txtProcessingLogPath.Text)

            'Database Settings
            XMLConfig.CreateBranch(theConfigFile, "PARAMETERS", "DATABASESETTINGS")
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "DATABASESETTINGS", "BATCHSEPERATOR", txtbatchSeperator.Text)
            ' CStr of the Decimal Value, for example 30 giving "30", is read back by Load with
            ' CType to Decimal.
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "DATABASESETTINGS", "COMMANDTIMEOUT", CStr(nudCommandTimeout.Value))
            XMLConfig.CreateLeaf(theConfigFile, "PARAMETERS", "DATABASESETTINGS", "TIMEBATCHEXECUTION", CStr(chkTimeBatchExecution.Checked))
        End If

    End Sub

    ''' <summary>
    ''' Each Validating handler re-runs the full check to refresh every error icon at once. The
    ''' result is ignored and e.Cancel is never set, so focus moves on even when a field fails.
    ''' </summary>
    Private Sub txtErrorLogPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtErrorLogPath.Validating
        ValidateFields()
    End Sub

    Private Sub txtMonitoringPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMonitoringPath.Validating
        ValidateFields()
    End Sub

    Private Sub txtOutputPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOutputPath.Validating
        ValidateFields()
    End Sub

    Private Sub txtProcessingLogPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtProcessingLogPath.Validating
        ValidateFields()
    End Sub

    ''' <summary>
    ''' Validating on the OK button refreshes all icons as focus leaves it, separately from the
    ''' check btnOk_Click makes itself.
    ''' </summary>
    Private Sub btnOk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles btnOk.Validating
        ValidateFields()
    End Sub

    Private Sub btnErrorLogPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles btnErrorLogPath.Validating
        ValidateFields()
    End Sub

    Private Sub btnMonitoringPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles btnMonitoringPath.Validating
        ValidateFields()
    End Sub

    Private Sub btnOutputPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles btnOutputPath.Validating
        ValidateFields()
    End Sub

    Private Sub btnProcessingLogPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles btnProcessingLogPath.Validating
        ValidateFields()
    End Sub

    ''' <summary>
    ''' Ticking or clearing a log checkbox changes whether its path is required, so validating here
    ''' shows or clears that path's error.
    ''' </summary>
    Private Sub chkIncludeSubDirectories_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkIncludeSubDirectories.Validating
        ValidateFields()
    End Sub

    Private Sub chkLogErrors_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkLogErrors.Validating
        ValidateFields()
    End Sub

    Private Sub chkLogProcessing_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkLogProcessing.Validating
        ValidateFields()
    End Sub

    ''' <summary>
    ''' Catches a timeout box whose text was cleared as soon as focus leaves it.
    ''' </summary>
    Private Sub nudCommandTimeout_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudCommandTimeout.Validating
        ValidateFields()
    End Sub

    Private Sub txtbatchSeperator_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtbatchSeperator.Validating
        ValidateFields()
    End Sub

    ''' <summary>
    ''' Keeps running after a failed check, so every problem is flagged together, and returns True
    ''' only when none failed. Path errors attach to their browse buttons and the timeout error to
    ''' its label. A passing check sets an empty message, clearing an error left by an earlier run.
    ''' </summary>
    Private Function ValidateFields() As Object
        ValidateFields = True
        'Validate each of the fields on the form.

        If txtMonitoringPath.Text = "" Then
            errPrvdr.SetError(btnMonitoringPath, "The monitoring path may not be blank.")
            ValidateFields = False
        Else
            errPrvdr.SetError(btnMonitoringPath, "")
        End If

        If txtOutputPath.Text = "" Then
            errPrvdr.SetError(btnOutputPath, "The output path may not be blank.")
            ValidateFields = False
        Else
            errPrvdr.SetError(btnOutputPath, "")
            ' Fails when the output path is the monitoring path or lies below it, in any letter
            ' case. For example, monitoring "C:\Scripts" and output "C:\Scripts\Out" fails, while
            ' the sibling "C:\Scripts2" passes.
            If (txtOutputPath.Text & IO.Path.DirectorySeparatorChar).StartsWith(txtMonitoringPath.Text & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                errPrvdr.SetError(btnOutputPath, "The output path can not be a subdirectory of the monitoring path.")
                ValidateFields = False
            End If
        End If

        ' The processing log path is required only while processing logging is on. Turning logging
        ' off clears any earlier error on that button.
        If chkLogProcessing.Checked = True Then
            If txtProcessingLogPath.Text = "" Then
                errPrvdr.SetError(btnProcessingLogPath, "Processing log directory may not be blank.")
                ValidateFields = False
            Else
                errPrvdr.SetError(btnProcessingLogPath, "")
                ' Same separator-appended prefix test as for the output path, again against the
                ' monitoring path.
                If (txtProcessingLogPath.Text & IO.Path.DirectorySeparatorChar).StartsWith(txtMonitoringPath.Text & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                    errPrvdr.SetError(btnProcessingLogPath, "The processing log path can not be a subdirectory of the monitoring path.")
                    ValidateFields = False
                End If
            End If
        Else
            errPrvdr.SetError(btnProcessingLogPath, "")
        End If

        ' Mirrors the processing log block for the error log path and its checkbox.
        If chkLogErrors.Checked = True Then
            If txtErrorLogPath.Text = "" Then
                errPrvdr.SetError(btnErrorLogPath, "Error log directory may not be blank.")
                ValidateFields = False
            Else
                errPrvdr.SetError(btnErrorLogPath, "")
                If (txtErrorLogPath.Text & IO.Path.DirectorySeparatorChar).StartsWith(txtMonitoringPath.Text & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                    errPrvdr.SetError(btnErrorLogPath, "The error log path can not be a subdirectory of the monitoring path.")
                    ValidateFields = False
                End If
            End If
        Else
            errPrvdr.SetError(btnErrorLogPath, "")
        End If

        ' Clearing the number box leaves Text blank while Value still holds the last number. The
        ' blank text is therefore tested apart from the range check.
        If nudCommandTimeout.Text.Trim = "" Then
            errPrvdr.SetError(lblCommandTimeOutSeconds, "Command timeout must be a number betweern " & nudCommandTimeout.Minimum & " and " & nudCommandTimeout.Maximum & ".")
            ValidateFields = False
        ElseIf (nudCommandTimeout.Value < nudCommandTimeout.Minimum) Or (nudCommandTimeout.Value > nudCommandTimeout.Maximum) Then
            errPrvdr.SetError(lblCommandTimeOutSeconds, "Command timeout must be a number betweern " & nudCommandTimeout.Minimum & " and " & nudCommandTimeout.Maximum & ".")
            ValidateFields = False
        Else
            errPrvdr.SetError(lblCommandTimeOutSeconds, "")
        End If

        ' Trim makes an all-space separator count as blank. The untrimmed text is what btnOk_Click
        ' saves.
        If txtbatchSeperator.Text.Trim = "" Then
            errPrvdr.SetError(txtbatchSeperator, "A batch seperator must be a valid character or string. Spaces do not qualify.")
            ValidateFields = False
        Else
            errPrvdr.SetError(txtbatchSeperator, "")
        End If

    End Function

    ''' <summary>
    ''' Validates again when the form closes with DialogResult OK, and cancels the close if anything
    ''' fails, so an OK result cannot leave with bad entries. A close with any other result runs no
    ''' checks.
    ''' </summary>
    Private Sub frmAppConfig_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DialogResult = Windows.Forms.DialogResult.OK Then
            If Not ValidateFields() Then
                MsgBox("There are one or more missing or incorrect parameters. ", MsgBoxStyle.Critical, "Parameter error.")
                e.Cancel = True
            End If
        End If
    End Sub

End Class
