Imports System.IO
Imports ADODB

Public Class frmMonitoringConfigFile

    ''' <summary>
    ''' Full path of the Config.xml being edited. It is set when the form loads and again when
    ''' another file is picked through btnScriptDirectory_Click, and every read and write of the
    ''' connection settings goes through this path.
    ''' </summary>
    Private MonitoringConfigFileName As String
    ''' <summary>
    ''' Folder that holds MonitoringConfigFileName; it is the value shown in txtMonitoringDirectory.
    ''' </summary>
    Private MonitoringConfigDirectory As String
    ''' <summary>
    ''' Connection string rebuilt by ReadConfigFile and by a successful ValidateFields.
    ''' btnTestConnection_Click opens exactly this string, so it follows the on-screen fields only
    ''' after one of those two has run.
    ''' </summary>
    Private ConnString As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmMonitoringConfigFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The monitoring root comes from Settings.XML next to the executable, under
        ' PARAMETERS/MONITORINGSERVICE/MONITORINGPATH, with "NotFound" passed as the last argument
        ' of the lookup.
        MonitoringConfigDirectory = GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", "NotFound")
        ' For example, a directory of C:\Mon gives C:\Mon\Config.xml.
        MonitoringConfigFileName = MonitoringConfigDirectory & "\Config.xml"

        txtMonitoringDirectory.Text = MonitoringConfigDirectory
        ' Called without an argument, so NewFile is False and the settings are read from disk.
        ReadConfigFile()

    End Sub

    ''' <summary>
    ''' With NewFile True the chosen file does not exist yet, so nothing is read. Resetting the
    ''' connection type then makes cboConnectionType_SelectedIndexChanged hide both panels and blank
    ''' every field. Otherwise a non-empty DSN value alone decides between the DSN and DSNless
    ''' layouts.
    ''' </summary>
    Private Sub ReadConfigFile(Optional ByVal NewFile As Boolean = False)
        If Not NewFile Then
            ' A missing file only shows a message; the fields and ConnString keep whatever they
            ' held before.
            If Not File.Exists(MonitoringConfigFileName) Then
                MsgBox("Unable to open config file in the specified monitoring directory.", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Missing config file.")
                Exit Sub
            End If

            Dim DBType As String

            Dim DSN As String

            ' DSN is read first with "" as the last argument, because only a non-empty result
            ' selects the DSN layout; the remaining keys are read according to that choice.
            DSN = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "DSN", "")
            If DSN <> "" Then
                ' The item at index 0 must read "DSN" and the item at index 1 must read "DSNless".
                ' Setting the index raises SelectedIndexChanged, which matches on that text to
                ' show the right panel.
                cboConnectionType.SelectedIndex = 0
                txtDSN.Text = DSN
                txtDSNUsername.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", "NotFound")

                txtDSNPassword.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", "NotFound")
                ' Same format that ValidateFields builds, so Test Connection works straight after
                ' loading. For example, DSN Mon with user sa and a blank password gives
                ' "DSN=Mon;User Id=sa;Password=".
                ConnString = "DSN=" & DSN & ";User Id=" & txtDSNUsername.Text & ";Password=" & txtDSNPassword.Text
            Else
                cboConnectionType.SelectedIndex = 1
                ' The expected markers are the ones btnOK_Click writes, "SQLSERVER" or "MSACCESS".
                ' Any other value selects neither database type and leaves ConnString untouched.
                DBType = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "DATABASETYPE", "NotFound")
                If DBType = "SQLSERVER" Then
                    ' Index 1 must read "Microsoft SQL Server" and index 0 "Microsoft Access" so
                    ' that the text cases in cboDatabaseType_SelectedIndexChanged and btnOK_Click
                    ' match.
                    cboDatabaseType.SelectedIndex = 1
                    txtDSNlessServer.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "SERVER", "")
                    txtDSNlessDatabase.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "DATABASE", "")
                    txtDSNlessSQLServerUsername.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", "")
                    txtDSNlessSQLServerPassword.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", "")
                    ' The stored text is converted implicitly to Boolean, so it must read like
                    ' "True" or "False" (btnOK_Click stores the checkbox state); any other text
                    ' makes the conversion throw. Setting Checked also fires CheckedChanged1,
                    ' which toggles grpDSNlessLogin.
                    chkTrustedConnection.Checked = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "TRUSTEDCONNECTION", "False")

                    ' A trusted connection leaves the user and password out of the string;
                    ' otherwise both are included even when the password is blank.
                    If chkTrustedConnection.Checked = False Then
                        ConnString = "Provider=SQLOLEDB;DATA SOURCE=" & txtDSNlessServer.Text & ";INITIAL CATALOG=" & txtDSNlessDatabase.Text & ";User Id=" & txtDSNlessSQLServerUsername.Text & ";Password=" & txtDSNlessSQLServerPassword.Text & ";"
                    Else
                        ConnString = "Provider=SQLOLEDB;DATA SOURCE=" & txtDSNlessServer.Text & ";INITIAL CATALOG=" & txtDSNlessDatabase.Text & ";trustedconnection=true"
                    End If
                ElseIf DBType = "MSACCESS" Then
                    cboDatabaseType.SelectedIndex = 0

                    txtDSNlessDatabaseFile.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "FILENAME", "")
                    txtDSNlessAccessUsername.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", "")
                    txtDSNlessAccessPassword.Text = GetLeafValue(MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", "")
                    ' The Jet 4.0 OLE DB provider opens the .mdb file named in
                    ' txtDSNlessDatabaseFile.
                    ConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDSNlessDatabaseFile.Text & ";User Id=" & txtDSNlessAccessUsername.Text & ";Password=" & txtDSNlessAccessPassword.Text & ";"
                Else
                    'You never know if this might happen or not.
                    cboDatabaseType.SelectedIndex = -1
                End If
            End If
        Else
            'Reset the connection type
            cboConnectionType.SelectedIndex = -1
        End If
    End Sub

    Private Sub chkTrustedConnection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grpDSNlessLogin.Enabled = Not (chkTrustedConnection.Checked)
    End Sub

    ''' <summary>
    ''' Branches on the displayed text, not the index. Any other text, including the empty text
    ''' after SelectedIndex = -1, hides both panels and clears every field, so btnOK_Click cannot
    ''' write values left over from another layout.
    ''' </summary>
    Private Sub cboConnectionType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboConnectionType.SelectedIndexChanged
        Select Case cboConnectionType.Text
            Case "DSN"
                pnlDSN.Visible = True
                pnlDSNless.Visible = False
            Case "DSNless"
                pnlDSN.Visible = False
                pnlDSNless.Visible = True
            Case Else
                pnlDSN.Visible = False
                pnlDSNless.Visible = False

                'Should also reset the cbo for database type, this will automatically hide it's containers.
                cboDatabaseType.SelectedIndex = -1

                'All fields should be cleared so that we don't accidentally save any garbage.
                'DSN Fields
                txtDSN.Text = ""
                ' Clearing the DSN fields here and the DSNless fields below means the next file
                ' read or user entry starts from blanks.
                txtDSNUsername.Text = ""
                txtDSNPassword.Text = ""

                'DSNless SQLServer fields
                txtDSNlessServer.Text = ""
                txtDSNlessDatabase.Text = ""
                txtDSNlessSQLServerUsername.Text = ""
                txtDSNlessSQLServerPassword.Text = ""
                ' Unchecking fires CheckedChanged1, which enables grpDSNlessLogin again.
                chkTrustedConnection.Checked = False

                'DSNless Access fields
                txtDSNlessDatabaseFile.Text = ""
                txtDSNlessAccessUsername.Text = ""
                txtDSNlessAccessPassword.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' There is no Case Else, so an empty selection leaves pnlSQLServer and pnlAccess as they were;
    ''' only pnlDSNless, their container, is hidden by the connection-type handler.
    ''' </summary>
    Private Sub cboDatabaseType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatabaseType.SelectedIndexChanged
        Select Case cboDatabaseType.Text
            Case "Microsoft Access"
                pnlSQLServer.Visible = False
                pnlAccess.Visible = True
            Case "Microsoft SQL Server"
                pnlSQLServer.Visible = True
                pnlAccess.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Validation comes first, then the file is recreated with root CONNSTRING and branch
    ''' PROPERTIES, and one leaf is written per field of the chosen layout. The same check runs
    ''' again in the Closing handler when DialogResult is OK.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Nothing is written while a required field is empty; Closing then keeps the dialog open.
        If Not ValidateFields() Then Exit Sub

        'Re-create the config file as it stands right now.
        'Should probably just change the nodes that exist in the file, modify only the ones found in this dlg.
        CreateConfigFile(Me.MonitoringConfigFileName, "CONNSTRING")
        ' The PROPERTIES branch must exist before any CreateLeaf call below adds a value under it.
        CreateBranch(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES")


        'The simplest method currently is to write all values to the file.

        If cboConnectionType.Text = "DSN" Then
            ' The DSN layout stores no DATABASETYPE. ReadConfigFile recognises this layout only by
            ' a non-empty DSN, which ValidateFields guarantees here by requiring txtDSN.
            CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "DSN", txtDSN.Text)
            CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", txtDSNUsername.Text)
            CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", txtDSNPassword.Text)
        Else   'DSNLess
            ' Any connection type other than "DSN" is written as DSNless, mirroring
            ' ValidateFields. Because validation has already demanded a database type, one of the
            ' two cases applies.
            Select Case cboDatabaseType.Text
                Case "Microsoft Access"
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "DATABASETYPE", "MSACCESS")
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "FILENAME", txtDSNlessDatabaseFile.Text)
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", txtDSNlessAccessUsername.Text)
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", txtDSNlessAccessPassword.Text)
                Case "Microsoft SQL Server"
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "DATABASETYPE", "SQLSERVER")
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "SERVER", txtDSNlessServer.Text)
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "DATABASE", txtDSNlessDatabase.Text)
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", txtDSNlessSQLServerUsername.Text)
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", txtDSNlessSQLServerPassword.Text)
                    ' The Boolean Checked value is stored as the leaf's text, and ReadConfigFile
                    ' converts it back with an implicit Boolean conversion.
                    CreateLeaf(Me.MonitoringConfigFileName, "CONNSTRING", "PROPERTIES", "TRUSTEDCONNECTION", chkTrustedConnection.Checked)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' ValidateFields also rebuilds ConnString from the current fields, so the test uses what is on
    ''' screen rather than what is saved. The connection is opened and closed immediately.
    ''' </summary>
    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        Dim conn As New ADODB.Connection()
        Try
            If Not ValidateFields() Then
                MsgBox("There were 1 or more required field left empty." & vbNewLine & "Please fix these fields and try again.", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "Missing fields.")
                Exit Sub
            End If
            conn.Open(ConnString)
            conn.Close()
            MsgBox("Successfully connected to the database.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Successful connection.")
        Catch Ex As Exception
            ' Any failure, whether from the provider or from opening the connection, is reported
            ' with the exception's message under an Information icon.
            MsgBox("An error occured while trying to connect to the database." & vbNewLine & Ex.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Unable to connect to the database.")
        End Try

        conn = Nothing
    End Sub

    ''' <summary>
    ''' Returns True only when every required field of the active layout is filled, setting or
    ''' clearing the ErrorProvider mark on each checked control. When it returns True it also
    ''' rebuilds ConnString; when it returns False, ConnString keeps its previous value. Fields
    ''' count as empty when they hold only spaces, yet the untrimmed text goes into ConnString.
    ''' </summary>
    Private Function ValidateFields() As Boolean
        ' A timestamped line is written on every call, and almost every Validating handler in the
        ' region below calls this function.
        Console.WriteLine("Validating: " & Now.ToString())
        Dim AllFieldsValid As Boolean = True
        ' The combo text is trimmed here, while btnOK_Click compares it untrimmed.
        If cboConnectionType.Text.Trim() = "DSN" Then
            If txtDSN.Text.Trim() = "" Then
                ErrorProvider.SetError(txtDSN, "A dsn name must be entered.")
                AllFieldsValid = False
            Else
                ErrorProvider.SetError(txtDSN, "")
            End If

            ' A password without a username is rejected, but a username without a password is
            ' allowed. For example, user "" with password "x" marks txtDSNPassword and fails.
            If txtDSNPassword.Text.Trim() <> "" And txtDSNUsername.Text.Trim = "" Then
                ErrorProvider.SetError(txtDSNPassword, "A username must be entered if the password is supplied.")
                AllFieldsValid = False
            Else
                ErrorProvider.SetError(txtDSNPassword, "")
            End If

            If AllFieldsValid Then
                ConnString = "DSN=" & txtDSN.Text & ";User Id=" & txtDSNUsername.Text & ";Password=" & txtDSNPassword.Text
            End If
        Else
            ' The database-type error is cleared first, so it reappears only through Case Else
            ' when no type is chosen.
            ErrorProvider.SetError(cboDatabaseType, "")
            Select Case cboDatabaseType.Text
                Case "Microsoft SQL Server"
                    If txtDSNlessServer.Text.Trim() = "" Then
                        ErrorProvider.SetError(txtDSNlessServer, "A server name must be provided.")
                        AllFieldsValid = False
                    Else
                        ErrorProvider.SetError(txtDSNlessServer, "")
                    End If

                    If txtDSNlessDatabase.Text.Trim() = "" Then
                        ErrorProvider.SetError(txtDSNlessDatabase, "A database name must be provided.")
                        AllFieldsValid = False
                    Else
                        ErrorProvider.SetError(txtDSNlessDatabase, "")
                    End If

                    ' The username is required only without a trusted connection; the password may
                    ' stay blank in either case.
                    If chkTrustedConnection.Checked = False Then
                        If txtDSNlessSQLServerUsername.Text.Trim() = "" Then
                            ErrorProvider.SetError(txtDSNlessSQLServerUsername, "A username must be provided.")
                            AllFieldsValid = False
                        Else
                            ErrorProvider.SetError(txtDSNlessSQLServerUsername, "")
                        End If

                        If AllFieldsValid Then
                            ConnString = "Provider=SQLOLEDB;DATA SOURCE=" & txtDSNlessServer.Text & ";INITIAL CATALOG=" & txtDSNlessDatabase.Text & ";User Id=" & txtDSNlessSQLServerUsername.Text & ";Password=" & txtDSNlessSQLServerPassword.Text & ";"
                        End If
                    Else
                        ' With a trusted connection the username is not required, so any earlier
                        ' mark on it is removed.
                        ErrorProvider.SetError(txtDSNlessSQLServerUsername, "")

                        If AllFieldsValid Then
                            ConnString = "Provider=SQLOLEDB;DATA SOURCE=" & txtDSNlessServer.Text & ";INITIAL CATALOG=" & txtDSNlessDatabase.Text & ";trustedconnection=true"
                        End If
                    End If

                Case "Microsoft Access"
                    If txtDSNlessDatabaseFile.Text.Trim() = "" Then
                        ' The error is attached to the browse button, not to
                        ' txtDSNlessDatabaseFile.
                        ErrorProvider.SetError(btnDatabaseFileName, "A database name must be provided.")
                        AllFieldsValid = False
                    Else
                        ErrorProvider.SetError(btnDatabaseFileName, "")
                    End If

                    If AllFieldsValid Then
                        ConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDSNlessDatabaseFile.Text & ";User Id=" & txtDSNlessAccessUsername.Text & ";Password=" & txtDSNlessAccessPassword.Text & ";"
                    End If
                ' Also reached when no database type is selected, because the combo text is then
                ' empty.
                Case Else
                    ErrorProvider.SetError(cboDatabaseType, "A database type must be chosen.")
                    AllFieldsValid = False
            End Select
        End If
        ' Every branch sets its ErrorProvider marks before returning, so the icons always reflect
        ' this latest check.
        Return AllFieldsValid
    End Function

#Region "Validating fields are provided."
    Private Sub btnDatabaseFileName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ValidateFields()
    End Sub

    ''' <summary>
    ''' These Validating handlers only refresh the error icons as focus leaves a control. They never
    ''' set e.Cancel, so focus always moves on.
    ''' </summary>
    Private Sub btnOK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles btnOK.Validating
        ValidateFields()
    End Sub

    Private Sub cboConnectionType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboConnectionType.Validating
        ValidateFields()
    End Sub

    Private Sub cboDatabaseType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboDatabaseType.Validating
        ValidateFields()
    End Sub

    Private Sub chkTrustedConnection_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkTrustedConnection.Validating
        ValidateFields()
    End Sub

    Private Sub txtDSN_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSN.Validating
        ValidateFields()
    End Sub

    Private Sub txtDSNlessAccessPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ValidateFields()
    End Sub

    Private Sub txtDSNlessAccessUsername_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ValidateFields()
    End Sub

    Private Sub txtDSNlessDatabase_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSNlessDatabase.Validating
        ValidateFields()
    End Sub

    Private Sub txtDSNlessServer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSNlessServer.Validating
        ValidateFields()
    End Sub

    Private Sub txtDSNlessSQLServerPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSNlessSQLServerPassword.Validating
        ValidateFields()
    End Sub

    Private Sub txtDSNlessSQLServerUsername_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSNlessSQLServerUsername.Validating
        ValidateFields()
    End Sub

    Private Sub txtDSNPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSNPassword.Validating
        ValidateFields()
    End Sub

    Private Sub txtDSNUsername_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSNUsername.Validating
        ValidateFields()
    End Sub
#End Region

    ''' <summary>
    ''' Lets the user choose a Config.xml under the monitoring root, or name one that does not exist
    ''' yet, and then reloads the form from it.
    ''' </summary>
    Private Sub btnScriptDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScriptDirectory.Click
        Dim ConfigFileDialog As OpenFileDialog
        Dim Directory As String
        Dim NewFile As Boolean
        ConfigFileDialog = New OpenFileDialog
        NewFile = False

        Directory = txtMonitoringDirectory.Text
        ' Avoids a doubled separator: both "C:\Mon" and "C:\Mon\" become "C:\Mon\Config.xml".
        If Not Directory.EndsWith("\") Then
            ConfigFileDialog.FileName = txtMonitoringDirectory.Text & "\Config.xml"
        Else
            'The directory had a trailing slash.
            ConfigFileDialog.FileName = txtMonitoringDirectory.Text & "Config.xml"
        End If
        ConfigFileDialog.InitialDirectory = txtMonitoringDirectory.Text
        'start with everything unchecked, then we can allow the user to create a new file if one is not here.
        ConfigFileDialog.CheckFileExists = False
        ' CheckFileExists is False so that a not-yet-existing Config.xml can be named, but its
        ' folder must already exist.
        ConfigFileDialog.CheckPathExists = True
        ConfigFileDialog.Multiselect = False
        ConfigFileDialog.Title = "Please select a config file to edit."
        ConfigFileDialog.Filter = "Config files (Config.xml)|Config.xml"

        ' Anything other than Cancel continues.
        If ConfigFileDialog.ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
            'Before we change anthing, make sure that it is a valid script file.
            'Not that it will eliminate all doubt, this should at least hlep weed out some bad files.
            Directory = ConfigFileDialog.FileName
            ' For a file that does not exist, choosing No leaves the current file and fields
            ' untouched.
            If Not File.Exists(Directory) Then
                'This is a new file, give em a chance to create it.
                If MsgBox("There is no config file in this directory, do you wish to continue and create one now?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Create config file.") = MsgBoxResult.Yes Then
                    NewFile = True
                Else
                    ConfigFileDialog = Nothing
                    Exit Sub
                End If
            End If

            ' InStr with CompareMethod.Text searches the whole path case-insensitively and returns
            ' 0 when there is no match. For example, "C:\Mon\Sub\CONFIG.XML" passes.
            If InStr(Directory, "config.xml", CompareMethod.Text) = 0 Then
                MsgBox("This is not a valid config file.", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Invalid config file.")
                ConfigFileDialog = Nothing
                Exit Sub
            End If

            'Also need to test that the found file is in a child directory of the tree that is being monitored.
            ' this is checked whenever the monitoring dir changes, but a check is needed here if not.
            If InStr(Directory, GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", "NotFound"), CompareMethod.Text) <> 0 Then
                'Since this is a child dir of the existing one, cary on.
                MonitoringConfigFileName = ConfigFileDialog.FileName
                ' GetParent of "C:\Mon\Sub\Config.xml" gives "C:\Mon\Sub", which becomes the
                ' displayed directory.
                MonitoringConfigDirectory = System.IO.Directory.GetParent(MonitoringConfigFileName).ToString

                txtMonitoringDirectory.Text = MonitoringConfigDirectory
                ' A new file makes ReadConfigFile clear the form instead of reading it.
                ReadConfigFile(NewFile)
            Else
                MsgBox("The selected config file is not in the designated directory to monitor or any of it's subdirectories." & vbNewLine & "Please select another config file.", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Invalid directory")
            End If
            ConfigFileDialog = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Browses for the Access file. The ShowDialog result is not checked, but FileName is preset
    ''' from the text box, so cancelling leaves the text unchanged.
    ''' </summary>
    Private Sub btnDatabaseFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatabaseFileName.Click
        Dim DatabaseFileDialog As OpenFileDialog

        DatabaseFileDialog = New OpenFileDialog
        DatabaseFileDialog.FileName = txtDSNlessDatabaseFile.Text

        ' Unlike the config picker, this dialog requires the chosen database file to already
        ' exist.
        DatabaseFileDialog.CheckFileExists = True
        DatabaseFileDialog.CheckPathExists = True
        DatabaseFileDialog.Multiselect = False
        DatabaseFileDialog.Title = "Please select the Access database."
        DatabaseFileDialog.Filter = "Access databases (*.mdb)|*.mdb|All files (*.*)|*.*"

        DatabaseFileDialog.ShowDialog(Me)

        txtDSNlessDatabaseFile.Text = DatabaseFileDialog.FileName
        DatabaseFileDialog = Nothing
    End Sub

    ''' <summary>
    ''' This is the handler wired to CheckedChanged. Checking disables the SQL Server login group
    ''' because a trusted connection uses no username or password.
    ''' </summary>
    Private Sub chkTrustedConnection_CheckedChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrustedConnection.CheckedChanged
        grpDSNlessLogin.Enabled = Not (chkTrustedConnection.Checked)
    End Sub

    ''' <summary>
    ''' Only an OK close is checked; any other close is always allowed. If validation fails,
    ''' e.Cancel keeps the dialog open so the user can fix the marked fields.
    ''' </summary>
    Private Sub frmMonitoringConfigFile_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DialogResult = Windows.Forms.DialogResult.OK Then
            If ValidateFields() = False Then
                MsgBox("There are one or more missing or incorrect parameters. ", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Incorrect parameter.")
                e.Cancel = True
            End If
        End If
    End Sub
End Class
