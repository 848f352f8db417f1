' Dialog that lets the user pick a SourceSafe project from a tree, optionally a specific
' Config.xml and a label, and hands the choices back to the calling form. On load it takes the
' SourceSafe database from the calling form and fills the tree from the root two levels deep. Each
' later expansion fills the expanded node's children and grandchildren, so the tree grows only as
' the user opens it. Each node's Tag holds its project path without a trailing slash, which the
' handlers extend with "/" to look up the item. A mouse-down records the node under the cursor,
' and the click that follows copies that node's path into the directory box.
#Region "Imports"

Imports SourceSafeTypeLib

#End Region

Public Class frmManualSSDirectory

    ''' <summary>
    ''' Typed as Object so members such as objSSDatabase and ManualDirectoryToRun are resolved late,
    ''' at run time, on whatever form is stored here.
    ''' </summary>
    Private mOwner As Object
    ''' <summary>
    ''' Borrowed from the calling form in Load; PopulateTree also changes its CurrentProject as it
    ''' walks the tree.
    ''' </summary>
    Private objSSDatabase As VSSDatabase
    ''' <summary>
    ''' The node under the mouse at the last mouse-down, or the last expanded node; it is Nothing
    ''' when the click landed on empty space.
    ''' </summary>
    Private mySelectedNode As TreeNode

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " CallingForm Property "

    ''' <summary>
    ''' Must be set before the form loads, because Load reads objSSDatabase from this object.
    ''' </summary>
    Public Property CallingForm() As Form
        Get
            Return mOwner
        End Get
        Set(ByVal Value As Form)
            mOwner = Value
        End Set
    End Property

#End Region

#Region " ValidateFields Function "

    ''' <summary>
    ''' All three rules are checked without stopping early, so every failing control shows its error
    ''' icon at once; setting an empty error message clears an icon left by an earlier failed check.
    ''' </summary>
    Private Function ValidateFields()
        ValidateFields = True

        If txtDirectory.Text = "" Then
            ErrorProvider.SetError(txtDirectory, "A directory must be chosen.")
            ValidateFields = False
        Else
            ErrorProvider.SetError(txtDirectory, "")
        End If

        If chkSpecialConfigFile.Checked And txtConfigFile.Text = "" Then
            ErrorProvider.SetError(btnConfigFile, "A config file must be chosen if use checked the Special Config File option.")
            ErrorProvider.SetError(chkSpecialConfigFile, "A config file must be chosen if use checked the Special Config File option.")
            ValidateFields = False
        Else
            ErrorProvider.SetError(btnConfigFile, "")
            ErrorProvider.SetError(chkSpecialConfigFile, "")
        End If

        If chkAddLabel.Checked Then
            ' Trim makes a label of only spaces count as missing.
            If txtLabel.Text.Trim = "" Then
                ErrorProvider.SetError(txtLabel, "A label must be supplied.")
                ValidateFields = False
            Else
                ErrorProvider.SetError(txtLabel, "")
            End If
        Else
            ErrorProvider.SetError(txtLabel, "")
        End If

    End Function

#End Region

#Region " NodeExists Function "

    'A Function to check if a node already exists or not
    Public Function NodeExists(ByVal NodeText As String, ByVal NodesToSearch As TreeNodeCollection) As Integer
        Dim Node As TreeNode
        NodeExists = -1
        For Each Node In NodesToSearch
            If Node.Text.Trim = NodeText Then
                NodeExists = Node.Index
                Exit For
            End If
        Next
    End Function

#End Region

#Region " PopulateTree Procedure "

    ''' <summary>
    ''' Adds any missing child projects of objSSProject under SelectedNode and reuses existing ones,
    ''' then adds each child's own sub-projects one level further. The extra level gives each child
    ''' an expand sign before it is ever opened.
    ''' </summary>
    Private Sub PopulateTree(ByVal SelectedNode As TreeNode, ByVal objSSProject As SourceSafeTypeLib.IVSSItem)
        Dim objSSSubProject As SourceSafeTypeLib.IVSSItem
        Dim newNode As TreeNode
        Dim NodeIndex As Integer

        objSSDatabase.CurrentProject = objSSProject.Spec

        ' Items(False) leaves out deleted items. Only projects are added to the tree, never files.
        For Each objSSSubProject In objSSProject.Items(False)
            Select Case objSSSubProject.Type
                Case VSSItemType.VSSITEM_PROJECT
                    NodeIndex = NodeExists(objSSSubProject.Name, SelectedNode.Nodes)
                    If NodeIndex = -1 Then
                        newNode = SelectedNode.Nodes.Add(objSSSubProject.Name)
                        ' Paths build from the parent's Tag: the root's "$" and a project "Proj"
                        ' give "$/Proj", and its child "Sub" gives "$/Proj/Sub".
                        newNode.Tag = SelectedNode.Tag & "/" & objSSSubProject.Name
                    Else
                        newNode = SelectedNode.Nodes(NodeIndex)
                    End If

                    Call PopulateSubProjects(newNode, objSSSubProject)
                Case VSSItemType.VSSITEM_FILE
            End Select

        Next

    End Sub

#End Region

#Region " PopulateSubProjects Procedure "

    ''' <summary>
    ''' Adds only the direct sub-projects of objSSProject, skipping names already present, so
    ''' repeated expansions add no duplicates.
    ''' </summary>
    Private Sub PopulateSubProjects(ByVal SelectedNode As TreeNode, ByVal objSSProject As SourceSafeTypeLib.IVSSItem)
        Dim objSSSubProject As SourceSafeTypeLib.IVSSItem
        Dim newNode As TreeNode

        For Each objSSSubProject In objSSProject.Items(False)
            If objSSSubProject.Type = VSSItemType.VSSITEM_PROJECT Then
                newNode = New TreeNode
                newNode.Text = objSSSubProject.Name
                newNode.Tag = SelectedNode.Tag & "/" & objSSSubProject.Name
                If NodeExists(newNode.Text, SelectedNode.Nodes) = -1 Then
                    SelectedNode.Nodes.Add(newNode)
                End If
            End If
        Next

    End Sub

#End Region

#Region " frmManualSSDirectory_Load Event "

    Private Sub frmManualSSDirectory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objSSRootProject As SourceSafeTypeLib.IVSSItem
        Dim newNode As New TreeNode

        objSSDatabase = mOwner.objSSDatabase

        objSSRootProject = objSSDatabase.VSSItem("$/")
        newNode.Text = "$/"
        txtDirectory.Text = "$/"
        ' The root Tag is "$" so that child paths built as Tag & "/" & name start with "$/".
        newNode.Tag = "$"
        trvSSProjects.Nodes.Add(newNode)

        ' Fills the root's children and grandchildren before the user sees the tree.
        Call PopulateTree(newNode, objSSRootProject)

        ' The root is the selected node until the user picks another.
        mySelectedNode = newNode
        newNode.Expand()

    End Sub

#End Region

#Region " trvSSProjects_Click Event "

    ''' <summary>
    ''' Relies on MouseDown having run first to record which node was clicked.
    ''' </summary>
    Private Sub trvSSProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvSSProjects.Click
        Dim objSSProject As SourceSafeTypeLib.IVSSItem

        If mySelectedNode Is Nothing Then Exit Sub

        If mySelectedNode.Tag = "$/" Then
            objSSProject = objSSDatabase.VSSItem(mySelectedNode.Tag)
            txtDirectory.Text = mySelectedNode.Tag
        Else
            ' Tags lack the trailing slash, so "/" is appended; the root's "$" becomes "$/".
            objSSProject = objSSDatabase.VSSItem(mySelectedNode.Tag & "/")
            txtDirectory.Text = mySelectedNode.Tag & "/"
        End If

    End Sub

#End Region

#Region " trvSSProjects_MouseDown Event "

    Private Sub trvSSProjects_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvSSProjects.MouseDown

        mySelectedNode = trvSSProjects.GetNodeAt(e.X, e.Y)

    End Sub

#End Region

#Region " trvSSProjects_AfterExpand Event "

    ''' <summary>
    ''' The expanded node, e.Node, is the one loaded, whether the mouse or the keyboard expanded
    ''' it; it also becomes mySelectedNode.
    ''' </summary>
    Private Sub trvSSProjects_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvSSProjects.AfterExpand
        Dim objSSProject As SourceSafeTypeLib.IVSSItem

        mySelectedNode = e.Node

        If mySelectedNode.Tag = "$/" Then
            objSSProject = objSSDatabase.VSSItem(mySelectedNode.Tag)
        Else
            objSSProject = objSSDatabase.VSSItem(mySelectedNode.Tag & "/")
        End If

        Call PopulateTree(mySelectedNode, objSSProject)

    End Sub

#End Region

#Region " btnConfigFile_Click Event "

    Private Sub btnConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigFile.Click
        Dim dlgOpenSSConfigFile As OpenFileDialog

        ' Browsing is refused until the Special Config File option is checked, which keeps the
        ' dialog in line with the rule in ValidateFields.
        If Not (chkSpecialConfigFile.Checked) Then
            MsgBox("If you want to specify the config file to use, then you must check the Special Config File option." & vbCrLf & "Otherwise the config files within the chosen directory and sub-directories will be used.", _
            MsgBoxStyle.Information, "Use a specific config file?")
            Exit Sub
        End If

        dlgOpenSSConfigFile = New OpenFileDialog

        dlgOpenSSConfigFile.CheckPathExists = True
        dlgOpenSSConfigFile.CheckFileExists = True
        dlgOpenSSConfigFile.Title = "Select the config file to use"
        dlgOpenSSConfigFile.FileName = txtConfigFile.Text
        If txtConfigFile.Text = "" Then
            If txtDirectory.Text = "" Then
                dlgOpenSSConfigFile.InitialDirectory = Application.StartupPath
            Else
                dlgOpenSSConfigFile.InitialDirectory = txtDirectory.Text
            End If
        Else
            dlgOpenSSConfigFile.InitialDirectory = txtConfigFile.Text
        End If

        ' The filter shows only files named Config.xml.
        dlgOpenSSConfigFile.Filter = "Config files (Config.xml)|Config.xml"

        If dlgOpenSSConfigFile.ShowDialog(Me) = DialogResult.OK Then
            ' InStr returns the match position, and any non-zero value counts as True, so a path
            ' such as C:\x\Config.xml, at any case, is accepted.
            If InStr(1, LCase(dlgOpenSSConfigFile.FileName), "config.xml", CompareMethod.Text) Then
                txtConfigFile.Text = dlgOpenSSConfigFile.FileName
            Else
                MsgBox("The file that you selected is an incorrect config file.", MsgBoxStyle.Information, "Incorrect config file")
                txtConfigFile.Text = ""
            End If
        End If

        dlgOpenSSConfigFile = Nothing

    End Sub

#End Region

#Region " btnOK_Click Event "

    ''' <summary>
    ''' Values are written back to the owner only when every field passes; the Closing handler
    ''' validates again on its own.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ValidateFields() Then
            mOwner.ManualDirectoryToRun = txtDirectory.Text
            mOwner.ManualConfigFile = txtConfigFile.Text
            mOwner.ManualIncludeSubDirectories = chkIncludeSubDirectories.Checked
            mOwner.ManualSSLabelName = txtLabel.Text
            mOwner.ManualSSLabelComment = txtLabelComment.Text
        End If
    End Sub

#End Region

#Region " frmManualSSDirectory_Closing Event "

    Private Sub frmManualSSDirectory_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only a close with an OK result is validated, so cancelling always closes the form; an OK
        ' close with bad fields is cancelled and the form stays open.
        If Me.DialogResult = DialogResult.OK Then
            If Not ValidateFields() Then
                MsgBox("There are one or more missing or incorrect parameters. ", MsgBoxStyle.Critical, "Incorrect parameter.")
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region " chkAddLabel_CheckedChanged Event "

    Private Sub chkAddLabel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddLabel.CheckedChanged
        ' The label inputs can be used only while adding a label is chosen, matching the label
        ' check in ValidateFields.
        grpLabel.Enabled = chkAddLabel.Checked
    End Sub

#End Region


End Class
