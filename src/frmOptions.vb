' Edits a Settings.XML file kept beside the executable, reading it through XMLConfig when the form
' loads and writing the whole file back when OK is clicked. A tree view switches between three
' panels (monitoring service, logging, database settings), and only one panel is visible at a
' time. On load, the code first checks the CONFIGFILEUSAGE/USEDBY leaf and warns when the file
' belongs to another program, then fills each control, using a default for any missing leaf.
' ValidateFields is called by every Validating handler, by the OK click and by the Closing
' handler; it sets or clears the ErrorProvider messages and returns whether every rule holds.
Imports System.IO

Public Class frmOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The node text must exactly match one of these three labels. A node with any other text
    ''' leaves the panels as they were, so renaming a tree node in the designer also means changing
    ''' the matching Case here.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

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

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' btnOk_Click builds the same path again. Both must produce the same string, or the form
        ' would read one file and write another.
        Dim sConfigPath As String = Application.StartupPath + "\Settings.XML"
        Dim sValue As String

        'Ensure that monitoring service panel is shown by default.

        pnlMonitoringService.Visible = True
        pnlLogging.Visible = False
        pnlDatabaseSettings.Visible = False

        'Check if the xml config file is split usage or not.
        sValue = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "CONFIGFILEUSAGE", "USEDBY", "NotFound")
        ' The fallback "NotFound" is returned when the leaf is missing. Like any text other than
        ' APPLICATION, it falls to Case Else.
        Select Case sValue
            Case "APPLICATION"
                'Do nothing, that ocurrence is fine.
            Case Else
                ' When the file does not exist there is nothing to protect, so no warning is
                ' shown. The reads below then return their fallbacks, and the controls show
                ' defaults.
                If File.Exists(sConfigPath) Then
                    ' If the user answers Yes, loading continues. Clicking OK afterwards rewrites
                    ' USEDBY as APPLICATION, which takes the file over for this form.
                    If MsgBox("WARNING:" + vbNewLine + "This config file is not for this application." + vbNewLine + "Modifying this file could cause errors in another program." + vbNewLine + vbNewLine + "Would you want to proceed?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Incorrect config file.") = MsgBoxResult.No Then
                        ' Close does not leave this handler, so the fields below are not read.
                        Me.Close()
                        Exit Sub
                    End If
                End If
        End Select

        'Load values for the application specific configurations.

        txtMonitoringPath.Text = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", "NotFound")
        sValue = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "MONITORINGSERVICE", "INCLUDESUBDIRECTORIES", "")
        ' A missing leaf reads as empty and falls back to False. Any other text must be a value
        ' CBool accepts, such as True, False or a number, or CBool throws.
        If sValue = Nothing Then
            chkIncludeSubDirectories.Checked = False
        Else
            chkIncludeSubDirectories.Checked = CBool(sValue)
        End If
        ' When a path leaf is missing, the literal text NotFound appears in the box.
        txtOutputPath.Text = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "MONITORINGSERVICE", "OUTPUTPATH", "NotFound")

        ' The error and processing logging flags use the same empty-means-False rule as
        ' INCLUDESUBDIRECTORIES.
        sValue = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "ERRORLOGGING", "LOG", "")
        If sValue = Nothing Then
            chkLogErrors.Checked = False
        Else
            chkLogErrors.Checked = CBool(sValue)
        End If
        txtErrorLogPath.Text = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "ERRORLOGGING", "PATH", "NotFound")

        sValue = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "PROCESSLOGGING", "LOG", "")
        If sValue = Nothing Then
            chkLogProcessing.Checked = False
        Else
            chkLogProcessing.Checked = CBool(sValue)
        End If
        txtProcessingLogPath.Text = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "PROCESSLOGGING", "PATH", "NotFound")

        ' A missing separator becomes GO. A non-blank default keeps the batch separator rule in
        ' ValidateFields satisfied.
        sValue = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "DATABASESETTINGS", "BATCHSEPERATOR", "")
        If sValue = Nothing Then
            txtbatchSeperator.Text = "GO"
        Else
            txtbatchSeperator.Text = sValue
        End If

        ' A missing timeout defaults to 30. A stored value is read with CDec, so non-numeric text
        ' throws. A number outside the control's Minimum or Maximum also makes the Value
        ' assignment throw.
        sValue = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "DATABASESETTINGS", "COMMANDTIMEOUT", "")
        If sValue = Nothing Then
            nudCommandTimeout.Value = 30
        Else
            nudCommandTimeout.Value = CDec(sValue)
        End If

        sValue = XMLConfig.GetLeafValue(sConfigPath, "PARAMETERS", "DATABASESETTINGS", "TIMEBATCHEXECUTION", "")
        If sValue = Nothing Then
            chkTimeBatchExecution.Checked = False
        Else
            chkTimeBatchExecution.Checked = CBool(sValue)
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts at the MyComputer root. Cancelling it leaves the text box unchanged, so a
    ''' typed path survives.
    ''' </summary>
    Private Sub btnMonitoringPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonitoringPath.Click
        'Display dailog box to allow user to select what directory their script files are in.
        Dim fbdMonitoringPath As FolderBrowserDialog = New FolderBrowserDialog

        fbdMonitoringPath.RootFolder = Environment.SpecialFolder.MyComputer
        fbdMonitoringPath.Description = "Please select the directory to monitor for new scripts."

        If fbdMonitoringPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtMonitoringPath.Text = fbdMonitoringPath.SelectedPath
        End If
        ' Setting the variable to Nothing only drops the local reference to the dialog.
        fbdMonitoringPath = Nothing
    End Sub

    ''' <summary>
    ''' Works like btnMonitoringPath_Click but fills the output path.
    ''' </summary>
    Private Sub btnOutputPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputPath.Click
        'Display dialog box to allow user to select what directory to store output files from processing their scripts.
        Dim fbdOutputPath As FolderBrowserDialog = New FolderBrowserDialog

        fbdOutputPath.RootFolder = Environment.SpecialFolder.MyComputer
        fbdOutputPath.Description = "Please select the directory to store the results from the executed scripts."

        If fbdOutputPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtOutputPath.Text = fbdOutputPath.SelectedPath
        End If
        fbdOutputPath = Nothing
    End Sub

    ''' <summary>
    ''' Works like btnMonitoringPath_Click but fills the processing log path.
    ''' </summary>
    Private Sub btnProcessingLogPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessingLogPath.Click
        'Display dailog for the user to select the directotry that their log files will be stored.
        Dim fbdProcessingLogPath As FolderBrowserDialog = New FolderBrowserDialog

        fbdProcessingLogPath.RootFolder = Environment.SpecialFolder.MyComputer
        fbdProcessingLogPath.Description = "Please select the directory to store the processing logs."

        If fbdProcessingLogPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtProcessingLogPath.Text = fbdProcessingLogPath.SelectedPath
        End If
        fbdProcessingLogPath = Nothing
    End Sub

    ''' <summary>
    ''' Works like btnMonitoringPath_Click but fills the error log path.
    ''' </summary>
    Private Sub btnErrorLogPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErrorLogPath.Click
        'Display dialog for the user to select the directory that their log files will be stored.
        Dim fbdErrorLogPath As FolderBrowserDialog = New FolderBrowserDialog

        fbdErrorLogPath.RootFolder = Environment.SpecialFolder.MyComputer
        fbdErrorLogPath.Description = "Please select the directory to store the error logs."

        If fbdErrorLogPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtErrorLogPath.Text = fbdErrorLogPath.SelectedPath
        End If
        fbdErrorLogPath = Nothing

    End Sub

    ''' <summary>
    ''' This calls Close without setting DialogResult to OK. Unless something else has set it to OK,
    ''' the Closing handler skips validation, and the form closes without writing anything.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is written unless ValidateFields returns True. In that case every branch and leaf is
    ''' written in root, branch, leaf order. The names used here must match the ones frmOptions_Load
    ''' reads back.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If ValidateFields() Then

            'Set path and file name for xml config file.
            Dim sConfigPath As String = Application.StartupPath + "\Settings.XML"

            'Create the configuration file with the root PARMETER.
            XMLConfig.CreateConfigFile(sConfigPath, "PARAMETERS")

            'Create an indicator of who uses this file.
            XMLConfig.CreateBranch(sConfigPath, "PARAMETERS", "CONFIGFILEUSAGE")
            ' This marker is what frmOptions_Load checks to skip its warning on the next load.
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "CONFIGFILEUSAGE", "USEDBY", "APPLICATION")

            'Create the values for the application specific configurations.
            XMLConfig.CreateBranch(sConfigPath, "PARAMETERS", "MONITORINGSERVICE")
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", txtMonitoringPath.Text)
            ' CStr of a Boolean gives True or False, which CBool in frmOptions_Load reads back.
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "MONITORINGSERVICE", "INCLUDESUBDIRECTORIES", CStr(chkIncludeSubDirectories.Checked))
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "MONITORINGSERVICE", "OUTPUTPATH", txtOutputPath.Text)

            XMLConfig.CreateBranch(sConfigPath, "PARAMETERS", "ERRORLOGGING")
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "ERRORLOGGING", "LOG", CStr(chkLogErrors.Checked))
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "ERRORLOGGING", "PATH", txtErrorLogPath.Text)

            XMLConfig.CreateBranch(sConfigPath, "PARAMETERS", "PROCESSLOGGING")
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "PROCESSLOGGING", "LOG", CStr(chkLogProcessing.Checked))
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "PROCESSLOGGING", "PATH", txtProcessingLogPath.Text)

            XMLConfig.CreateBranch(sConfigPath, "PARAMETERS", "DATABASESETTINGS")
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "DATABASESETTINGS", "BATCHSEPERATOR", txtbatchSeperator.Text)
            ' A decimal value such as 30 is saved as the text 30, which CDec turns back into the
            ' same number on load.
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "DATABASESETTINGS", "COMMANDTIMEOUT", CStr(nudCommandTimeout.Value))
            XMLConfig.CreateLeaf(sConfigPath, "PARAMETERS", "DATABASESETTINGS", "TIMEBATCHEXECUTION", CStr(chkTimeBatchExecution.Checked))


        End If

    End Sub

    ''' <summary>
    ''' This handler and the ones after it discard the result of ValidateFields and leave e.Cancel
    ''' unset, so focus is never held on the field. They only refresh the error icons for all fields
    ''' at once whenever any watched control loses focus.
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

    Private Sub chkIncludeSubDirectories_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkIncludeSubDirectories.Validating
        ValidateFields()
    End Sub

    Private Sub chkLogErrors_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkLogErrors.Validating
        ValidateFields()
    End Sub

    Private Sub chkLogProcessing_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkLogProcessing.Validating
        ValidateFields()
    End Sub
    Private Sub nudCommandTimeout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudCommandTimeout.Validating
        ValidateFields()
    End Sub
    Private Sub txtbatchSeperator_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtbatchSeperator.Validating
        ValidateFields()
    End Sub

    ''' <summary>
    ''' No As clause is given, so the function returns Object holding a Boolean, and callers convert
    ''' it when they test it. Every rule runs even after one has failed, so each error icon is set
    ''' or cleared in a single pass. The function name carries the result, which ends False if any
    ''' rule failed.
    ''' </summary>
    Private Function ValidateFields()
        'Return value, assume it is true until we find an error.
        ValidateFields = True

        ' Check to see if the monitoring path has been filled in.
        If txtMonitoringPath.Text = "" Then
            ' The error icon is attached to the browse button rather than the text box. The same
            ' pattern is used for the output and log paths.
            errPrvdr.SetError(btnMonitoringPath, "The monitoring path may not be blank.")
            ValidateFields = False
        Else
            errPrvdr.SetError(btnMonitoringPath, "")
        End If

        'Check to see if the output path is filled in and that it is not the same as monitoring path.
        If txtOutputPath.Text = "" Then
            ' A blank output path skips the subdirectory test, so only one message is shown for
            ' this field.
            errPrvdr.SetError(btnOutputPath, "The output path may not be blank.")
            ValidateFields = False
        Else
            errPrvdr.SetError(btnOutputPath, "")
            ' The check flags the output path if it is the monitoring path or lies below it, in
            ' any letter case, for example C:\Scripts\Out below C:\Scripts, but not the sibling
            ' C:\Scripts2.
            If (txtOutputPath.Text & Path.DirectorySeparatorChar).StartsWith(txtMonitoringPath.Text & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                errPrvdr.SetError(btnOutputPath, "The output path can not be a subdirectory of the monitoring path.")
                ValidateFields = False
            End If
        End If

        'Validate the processing log path has been filled in.
        If chkLogProcessing.Checked Then
            ' The processing log path is checked only while processing logging is on. When it is
            ' off, any earlier error is cleared so a stale icon does not remain.
            If txtProcessingLogPath.Text = "" Then
                errPrvdr.SetError(btnProcessingLogPath, "Processing log directory may not be blank.")
                ValidateFields = False
            Else
                errPrvdr.SetError(btnProcessingLogPath, "")
                ' Uses the same containment rule as the output path. For example, C:\Scripts\Logs
                ' is flagged when the monitoring path is c:\scripts.
                If (txtProcessingLogPath.Text & Path.DirectorySeparatorChar).StartsWith(txtMonitoringPath.Text & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                    errPrvdr.SetError(btnProcessingLogPath, "The processing log path can not be a subdirectory of the monitoring path.")
                    ValidateFields = False
                End If
            End If
        Else
            errPrvdr.SetError(btnProcessingLogPath, "")
        End If

        'Validate the error log path has been filled in.
        If chkLogErrors.Checked Then
            ' The error log path follows the same pattern as the processing log path: it is
            ' checked only while error logging is on.
            If txtErrorLogPath.Text = "" Then
                errPrvdr.SetError(btnErrorLogPath, "Error log directory may not be blank.")
                ValidateFields = False
            Else
                errPrvdr.SetError(btnErrorLogPath, "")
                If (txtErrorLogPath.Text & Path.DirectorySeparatorChar).StartsWith(txtMonitoringPath.Text & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                    errPrvdr.SetError(btnErrorLogPath, "The error log path can not be a subdirectory of the monitoring path.")
                    ValidateFields = False
                End If
            End If
        Else
            errPrvdr.SetError(btnErrorLogPath, "")
        End If

        'Validate the Database Settings

        If nudCommandTimeout.Text.Trim = "" Then
            ' Text is tested separately from Value because the user can clear the box by typing,
            ' and that case needs the same message as an out-of-range number.
            errPrvdr.SetError(lblCommandTimeOutSeconds, "Command timeout must be a number betweern " & Me.nudCommandTimeout.Minimum & " and " & nudCommandTimeout.Maximum & ".")
            ValidateFields = False
        Else
            ' This range test covers values that reached the control by other means than typing.
            ' The message is built from the control's own Minimum and Maximum, so changing those
            ' in the designer keeps the text in step.
            If Me.nudCommandTimeout.Value < Me.nudCommandTimeout.Minimum Or Me.nudCommandTimeout.Value > Me.nudCommandTimeout.Maximum Then
                errPrvdr.SetError(lblCommandTimeOutSeconds, "Command timeout must be a number betweern " & Me.nudCommandTimeout.Minimum & " and " & nudCommandTimeout.Maximum & ".")
                ValidateFields = False
            Else
                errPrvdr.SetError(lblCommandTimeOutSeconds, "")
            End If
        End If

        ' Trim makes a separator made only of spaces count as blank. Unlike the paths, this error
        ' is attached to the text box itself.
        If txtbatchSeperator.Text.Trim = "" Then
            errPrvdr.SetError(txtbatchSeperator, "A batch seperator must be a valid character or string. Spaces do not qualify.")
            ValidateFields = False
        Else
            errPrvdr.SetError(txtbatchSeperator, "")
        End If
    End Function

    ''' <summary>
    ''' AndAlso means ValidateFields runs here only when the form is closing with DialogResult OK.
    ''' Any other close is accepted without checks.
    ''' </summary>
    Private Sub frmOptions_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'Only check for error if the form closing was from a click on the OK button.
        If Me.DialogResult = Windows.Forms.DialogResult.OK AndAlso Not (ValidateFields()) Then
            'Send error message to calling form.
            MsgBox("There are one or more missing or incorrect parameters. ", MsgBoxStyle.Critical, "Incorrect parameter.")
            ' Cancelling keeps the form open with its error icons visible, so the user can correct
            ' the fields. No settings were written, because btnOk_Click applies the same check
            ' before writing.
            e.Cancel = True
        End If
    End Sub
End Class
