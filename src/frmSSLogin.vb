' A SourceSafe login dialog collects a user name, password and srcsafe.ini path, and rechecks them
' whenever focus leaves a control. On load it prefills the database and user name from
' VssConfig.xml in the startup folder. On OK it copies all three values onto the calling form
' through late-bound properties, saves the database and user name back to that file, and closes.
' CallingForm must be set before OK is pressed.
Imports System.IO
Imports System.Xml

Imports SourceSafeTypeLib
Imports ADODB

Partial Public Class frmSSLogin

    ''' <summary>
    ''' Holds the calling form as Object so its SS properties can be set without a compile-time
    ''' type.
    ''' </summary>
    Private mOwner As Object

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property CallingForm() As Form
        Get
            Return CType(mOwner, Form)
        End Get
        Set(ByVal Value As Form)
            mOwner = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when both user name and database are non-blank and the database is an
    ''' existing srcsafe.ini. OK is enabled on the non-blank rule alone. The password is never
    ''' checked, so it may be empty.
    ''' </summary>
    Private Function ValidateFields()
        ' Starts true, and each failed check clears it. The function declares no return type, so
        ' the caller converts the result with CBool.
        ValidateFields = True

        btnOK.Enabled = True

        If txtUsername.Text.Trim = "" Then
            btnOK.Enabled = False
            ValidateFields = False
        End If

        If txtDatabase.Text.Trim = "" Then
            btnOK.Enabled = False
            ValidateFields = False
        Else
            ' Existence is tested before the file name, so a missing path shows only the "does not
            ' exist" message. Because this runs from every Validating handler, the message can
            ' reappear each time focus moves.
            If File.Exists(txtDatabase.Text) = False Then
                MsgBox("The database " & txtDatabase.Text & " does not exist. Please select another.", MsgBoxStyle.Exclamation, "Invalid database.")
                ValidateFields = False
            Else
                If txtDatabase.Text.ToLower.EndsWith("srcsafe.ini") = False Then
                    MsgBox("The file selected is not a SourceSafe database. Please select another.", MsgBoxStyle.Exclamation, "Invalid database.")
                    ValidateFields = False
                End If
            End If
        End If

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CBool(ValidateFields()) = True Then
            Dim xmlConfigFile As String = System.Windows.Forms.Application.StartupPath & "\VssConfig.xml"

            ' mOwner is typed Object, so these calls are late-bound. CallingForm must be set
            ' first, and that form must expose SSUsername, SSPassword and SSDatabase, or this
            ' fails at run time.
            mOwner.SSUsername = txtUsername.Text
            mOwner.SSPassword = txtPassword.Text
            mOwner.SSDatabase = txtDatabase.Text

            Try
                ' Builds the file, then the DB branch under VSSDB, then the two leaves, in that
                ' order. Any exception here is only reported, and the dialog still closes with the
                ' login values already handed over.
                XMLConfig.CreateConfigFile(xmlConfigFile, "VSSDB")
                XMLConfig.CreateBranch(xmlConfigFile, "VSSDB", "DB")
                XMLConfig.CreateLeaf(xmlConfigFile, "VSSDB", "DB", "LOCATION", txtDatabase.Text)
                XMLConfig.CreateLeaf(xmlConfigFile, "VSSDB", "DB", "USERNAME", txtUsername.Text)
            Catch ex As Exception
                MsgBox("Error trying to save your settings to the file: " & System.Windows.Forms.Application.StartupPath & "\VssConfig.xml." & vbCrLf & "Login will continue.", MsgBoxStyle.Information, "Error saving settings.")
            End Try

            Me.Close()
        Else
            ' OK carries DialogResult OK; clearing it keeps the dialog open to correct the fields.
            Me.DialogResult = DialogResult.None
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim open As New OpenFileDialog

        With open
            .Filter = "SourceSafe Databases (srcsafe.ini)|srcsafe.ini"
            .CheckFileExists = True
            .CheckPathExists = True
            .Title = "Find Database"

            If txtDatabase.Text.Trim = "" Then
                ' Takes the drive root of the startup path, for example "C:\Apps\Tool" gives
                ' "C:\".
                .InitialDirectory = System.Windows.Forms.Application.StartupPath.Substring(0, 3)
            Else
                ' Uses the current text, which after a browse is the full srcsafe.ini path rather
                ' than its folder.
                .InitialDirectory = txtDatabase.Text
            End If

            If .ShowDialog(Me) = DialogResult.OK Then
                txtDatabase.Text = .FileName
            End If
        End With

        open = Nothing

    End Sub

    ''' <summary>
    ''' Every Validating handler reruns the whole check so OK tracks the latest edit. None sets
    ''' e.Cancel, so focus always moves on.
    ''' </summary>
    Private Sub txtPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
        ValidateFields()
    End Sub

    Private Sub txtDatabase_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDatabase.Validating
        ValidateFields()
    End Sub

    Private Sub btnBrowse_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles btnBrowse.Validating
        ValidateFields()
    End Sub

    Private Sub btnOK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles btnOK.Validating
        ValidateFields()
    End Sub

    Private Sub txtUsername_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUsername.Validating
        ValidateFields()

    End Sub

    Private Sub txtDatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDatabase.TextChanged

    End Sub

    Private Sub frmSSLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both reads pass "NotFound" as the fallback value and use the same file path that OK
        ' writes to.
        txtDatabase.Text = XMLConfig.GetLeafValue(System.Windows.Forms.Application.StartupPath & "\VssConfig.xml", "VSSDB", "DB", "LOCATION", "NotFound")
        txtUsername.Text = XMLConfig.GetLeafValue(System.Windows.Forms.Application.StartupPath & "\VssConfig.xml", "VSSDB", "DB", "USERNAME", "NotFound")

        ' OK is enabled only when both loaded values are non-blank. Otherwise its enabled state is
        ' left unchanged.
        If (txtUsername.Text.Trim <> "") And (txtDatabase.Text.Trim <> "") Then
            btnOK.Enabled = True
        End If

    End Sub
End Class
