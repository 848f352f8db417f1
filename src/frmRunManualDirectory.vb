' Collects a directory, an optional config file and two option flags, then hands them to the
' calling form. The browse buttons fill the text boxes, and ValidateFields checks them and marks
' problems with the error provider. The OK button copies the values onto CallingForm through
' late-bound properties. The Closing handler repeats the validation when DialogResult is OK and
' cancels the close if it fails. CallingForm must be set before OK is pressed.
Partial Public Class frmRunManualDirectory

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Checks every rule without stopping at the first failure, so all bad fields show their errors
    ''' at once. Setting an empty message clears an earlier error. The directory test is an exact
    ''' text match against the VSS folder under the startup path.
    ''' </summary>
    Private Function ValidateFields() As Boolean
        Dim blnReturn As Boolean = True

        If txtDirectory.Text = "" Then
            ErrorProvider.SetError(btnDirectory, "A directory must be chosen.")
            blnReturn = False

        ElseIf txtDirectory.Text = Application.StartupPath & "\VSS" Then
            ErrorProvider.SetError(btnDirectory, "This directory is used for retrieving SourceSafe files and may not be executed manually.")
            blnReturn = False

        Else
            ErrorProvider.SetError(btnDirectory, "")
        End If

        If chkSpecialConfigFile.Checked And txtConfigFile.Text = "" Then
            ErrorProvider.SetError(btnConfigFile, "A config file must be chosen if use checked the Special Config File option.")
            ErrorProvider.SetError(chkSpecialConfigFile, "A config file must be chosen if use checked the Special Config File option.")
            blnReturn = False

        Else
            ErrorProvider.SetError(btnConfigFile, "")
            ErrorProvider.SetError(chkSpecialConfigFile, "")
        End If

        Return blnReturn
    End Function

    ' The form calling this form.
    Private mOwner As Object
    ''' <summary>
    ''' The value is kept as Object so that btnOK_Click can set the Manual members by late binding.
    ''' The assigned form must expose all four of those members, or setting them fails at run time.
    ''' </summary>
    Public Property CallingForm() As Form
        Get
            Return mOwner
        End Get
        Set(ByVal Value As Form)
            mOwner = Value
        End Set
    End Property

    Private Sub btnDirectory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDirectory.Click
        Dim objFolder As New FolderBrowserDialog
        With objFolder
            .RootFolder = Environment.SpecialFolder.MyComputer
            .Description = "Select the directory that contains the files that you want to execute."

            If .ShowDialog(Me) = DialogResult.OK Then
                txtDirectory.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub btnConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConfigFile.Click
        If chkSpecialConfigFile.Checked = False Then
            MsgBox("If you want to specify the config file to use, then you must check the Special Config File option." & vbNewLine & _
                   "Otherwise the config files within the chosen directory and sub-directories will be used.", MsgBoxStyle.Information, _
                   "Use a specific config file?")
        Else
            Dim objOpenFile As New OpenFileDialog

            With objOpenFile
                .CheckPathExists = True
                .CheckFileExists = True
                .Title = "Select the config file to use"
                .FileName = txtConfigFile.Text

                ' Picks the starting location from the current config file, then from the chosen
                ' directory, and finally from the application's startup path.
                If txtConfigFile.Text = "" Then
                    If txtDirectory.Text = "" Then
                        .InitialDirectory = Application.StartupPath
                    Else
                        .InitialDirectory = txtDirectory.Text
                    End If
                Else
                    .InitialDirectory = txtConfigFile.Text
                End If

                .Filter = "Config files (Config.xml)|Config.xml"

                If .ShowDialog(Me) = DialogResult.OK Then
                    ' Accepts any path that contains config.xml in any case, for example
                    ' C:\Run\CONFIG.XML or C:\Run\config.xml.bak. Any other path clears the box.
                    If InStr(1, LCase(.FileName), "config.xml", CompareMethod.Text) Then
                        txtConfigFile.Text = .FileName
                    Else
                        MsgBox("The file that you selected is an incorrect config file.", MsgBoxStyle.Information, "Incorrect config file")
                        txtConfigFile.Text = ""
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ValidateFields() = True Then
            ' Values reach the calling form only when validation passes. The Closing handler still
            ' decides whether the form actually closes.
            mOwner.ManualDirectoryToRun = txtDirectory.Text
            mOwner.ManualConfigFile = txtConfigFile.Text
            mOwner.ManualDeleteSourceFile = chkDeleteSourceFile.Checked
            mOwner.ManualIncludeSubDirectories = chkIncludeSubDirectories.Checked
        End If
    End Sub

    Private Sub frmRunManualDirectory_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only a close with an OK result is validated, so Cancel or the window's close box skips
        ' the check.
        If Me.DialogResult = DialogResult.OK Then
            If ValidateFields() = False Then
                MsgBox("There are one or more missing or incorrect parameters. ", MsgBoxStyle.Critical, "Incorrect parameter")
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub
End Class
