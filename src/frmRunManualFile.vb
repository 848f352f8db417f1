' A dialog that collects a script file to run, a Config.xml file and a delete-source flag, then
' hands them to the form that opened it. Picking a script with the browse button also fills in the
' config path when a Config.xml sits in the same folder. OK writes the values into the owner
' through late-bound properties. The Closing handler validates again, so an OK result with bad
' fields keeps the form open. CallingForm must be set before OK is clicked.
Option Explicit On 

Imports System.ComponentModel

Public Class frmRunManualFile

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Member Variables and Properties"
    'This variable contains the owning form.
    Dim mOwner As Object

    Public Property CallingForm() As Windows.Forms.Form
        Get
            Return CType(mOwner, System.Windows.Forms.Form)
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            mOwner = Value
        End Set
    End Property

#End Region

#Region " Private Methods "


    Private Sub btnFileToRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileToRun.Click
        Dim FileToRun As New OpenFileDialog

        FileToRun.CheckPathExists = True
        FileToRun.CheckFileExists = True
        FileToRun.Title = "Select the file to run"
        ' Starting location preference: the current script entry first, then the config entry,
        ' then the application's startup folder.
        If txtFileToRun.Text = "" Then
            If txtConfigFile.Text = "" Then
                FileToRun.InitialDirectory = Application.StartupPath
            Else
                FileToRun.InitialDirectory = txtConfigFile.Text
            End If
        Else
            FileToRun.InitialDirectory = txtFileToRun.Text
        End If
        FileToRun.Filter = "Script files (*.sql)|*.sql|All files (*.*)|*.*"

        If FileToRun.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' A chosen Config.xml is never taken as the script, and the match is on lower-cased
            ' text anywhere in the path, so C:\Scripts\Config.xml is skipped here but still lands
            ' in the config box below.
            If InStr(1, LCase(FileToRun.FileName), "config.xml") = 0 Then
                txtFileToRun.Text = FileToRun.FileName
            End If
            ' A Config.xml beside the chosen file overwrites any config path already entered, and
            ' without one the config box is left unchanged.
            If System.IO.File.Exists(System.IO.Directory.GetParent(FileToRun.FileName).ToString & "\Config.xml") Then
                txtConfigFile.Text = System.IO.Directory.GetParent(FileToRun.FileName).ToString() & "\Config.xml"
            End If
        End If
        FileToRun = Nothing

    End Sub

    Private Sub btnConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigFile.Click
        Dim ConfigFile As New OpenFileDialog

        ConfigFile.CheckPathExists = True
        ConfigFile.CheckFileExists = True
        ConfigFile.Title = "Select the config file to use"
        ConfigFile.FileName = txtConfigFile.Text
        If txtConfigFile.Text = "" Then
            If txtFileToRun.Text = "" Then
                ConfigFile.InitialDirectory = Application.StartupPath
            Else
                ConfigFile.InitialDirectory = txtFileToRun.Text
            End If
        Else
            ConfigFile.InitialDirectory = txtConfigFile.Text
        End If
        ConfigFile.Filter = "Config files (Config.xml)|Config.xml"
        If ConfigFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Any path containing config.xml in any case is accepted, and anything else clears the
            ' box so an invalid config is never kept.
            If InStr(1, LCase(ConfigFile.FileName), "config.xml", CompareMethod.Text) <> 0 Then
                txtConfigFile.Text = ConfigFile.FileName
            Else
                MsgBox("The file that you selected is an incorrect config file.", MsgBoxStyle.Information, "Incorrect config file")
                txtConfigFile.Text = ""
            End If
        End If
        ConfigFile = Nothing

    End Sub


    ''' <summary>
    ''' Values reach the owner only when validation passes, and on failure the owner keeps whatever
    ''' it held before.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Make the choices available to the owning form.
        If ValidateFields() = True Then
            mOwner.ManualFileToRun = txtFileToRun.Text
            mOwner.ManualConfigFile = txtConfigFile.Text
            mOwner.ManualDeleteSourceFile = chkDeleteSourceFile.Checked
        End If

    End Sub

    Private Function ValidateFields()
        ' Every check runs rather than stopping at the first failure, so each button's error icon
        ' is set or cleared in one pass.
        ValidateFields = True

        If txtFileToRun.Text = "" Then
            ErrorProvider.SetError(Me.btnFileToRun, "The file to run must be entered.")
            ValidateFields = False
        Else
            ' Scripts under the startup folder's VSS subfolder are refused, using a case-sensitive
            ' prefix match.
            If txtFileToRun.Text.StartsWith(Application.StartupPath & "\VSS") Then
                ErrorProvider.SetError(Me.btnFileToRun, "This directory is used for retrieving SourceSafe files and may not be executed manually.")
                ValidateFields = False
            Else
                ErrorProvider.SetError(Me.btnFileToRun, "")
            End If
        End If

        If txtConfigFile.Text = "" Then
            ErrorProvider.SetError(Me.btnConfigFile, "The config file must be entered.")
            ValidateFields = False
        Else
            ErrorProvider.SetError(Me.btnConfigFile, "")
        End If

        Return ValidateFields
    End Function


    Private Sub frmRunManualFile_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only an OK close is checked, so Cancel or the close box skips validation, and setting
        ' Cancel keeps the dialog on screen.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            If Not ValidateFields() Then
                MsgBox("There are one or more missing or incorrect parameters. ", MsgBoxStyle.Critical, "Incorrect parameter")
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

End Class
