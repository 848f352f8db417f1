Option Explicit On 

Imports SourceSafeTypeLib

Public Class frmManualSSFile

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Variables "

    Private mOwner As Object
    Private objSSDatabase As VSSDatabase

    Private mySelectedTreeNode As TreeNode
    Private mySelectedListItem As ListViewItem

#End Region

#Region " Properties "

    Public Property CallingForm() As Form
        Get
            Return CType(Me.mOwner, System.Windows.Forms.Form)
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            Me.mOwner = Value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Every check runs, so all bad fields are marked at once, and each passing check clears its
    ''' earlier error. Returns True only if all three pass.
    ''' </summary>
    Private Function ValidateFields()

        ValidateFields = True

        If txtFile.Text = "" Then
            ErrorProvider.SetError(txtFile, "A directory must be chosen.")
            ValidateFields = False
        Else
            ErrorProvider.SetError(txtFile, "")
        End If

        If (chkSpecialConfigFile.Checked = True) And (txtConfigFile.Text = "") Then
            ErrorProvider.SetError(btnConfigFile, "A config file must be chosen if use checked the Special Config File option.")
            ErrorProvider.SetError(chkSpecialConfigFile, "A config file must be chosen if use checked the Special Config File option.")
            ValidateFields = False
        Else
            ErrorProvider.SetError(btnConfigFile, "")
            ErrorProvider.SetError(chkSpecialConfigFile, "")

        End If

        If chkAddLabel.Checked = True Then
            ' Only the label is trimmed, so a label of spaces fails while the other text boxes are
            ' tested as they are.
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

    ''' <summary>
    ''' Returns the index of the first child whose trimmed text equals NodeText exactly
    ''' (case-sensitive), or -1 when there is none.
    ''' </summary>
    Public Function NodeExists(ByVal NodeText As String, ByVal NodesToSearch As TreeNodeCollection) As Integer

        Dim I As IEnumerator
        Dim iFound As Integer = -1

        ' Loop through each child node of selected node.
        I = NodesToSearch.GetEnumerator
        Do While I.MoveNext
            ' Check that the node text is the same as the node text.
            If CType(I.Current, TreeNode).Text.Trim = NodeText Then
                ' if it is, return the index of this node.
                iFound = CType(I.Current, TreeNode).Index
                Exit Do
            End If
        Loop

        NodeExists = iFound

    End Function

    ''' <summary>
    ''' Shows the files of one project and merges its subprojects into the tree. Files are cleared
    ''' each time, but existing project nodes are reused so repeated clicks add no duplicates.
    ''' </summary>
    Private Sub PopulateTree(ByVal SelectedNode As TreeNode, ByVal objSSProject As IVSSItem)

        Dim iIndex As Integer
        Dim SubItem As IVSSItem
        Dim ListItem As ListViewItem
        Dim ChildNode As TreeNode

        ' Set the current project to the selected project from the treeview.
        objSSDatabase.CurrentProject = objSSProject.Spec

        ' Clear the listview
        lvwFiles.Items.Clear()

        ' False leaves deleted items out.
        For Each SubItem In objSSProject.Items(False)

            Select Case SubItem.Type
                Case VSSItemType.VSSITEM_PROJECT
                    ' This is a project.  Check if exists first.
                    iIndex = NodeExists(SubItem.Name, SelectedNode.Nodes)
                    If iIndex = -1 Then
                        ChildNode = SelectedNode.Nodes.Add(SubItem.Name)
                        ' Store the project spec in the treenode tag.
                        ChildNode.Tag = SelectedNode.Tag & "/" & SubItem.Name
                    Else
                        ChildNode = SelectedNode.Nodes(iIndex)
                    End If
                    ' Adds the next level down so the child node can show an expand sign before it
                    ' is opened.
                    PopulateSubProjects(ChildNode, SubItem)

                Case VSSItemType.VSSITEM_FILE
                    ' This is a file.
                    ListItem = lvwFiles.Items.Add(SubItem.Name)
                    ' Store the file spec in the listview tag.
                    ListItem.Tag = SelectedNode.Tag & "/" & SubItem.Name
            End Select

        Next

    End Sub

    Private Sub PopulateSubProjects(ByVal SelectedNode As TreeNode, ByVal objSSProject As IVSSItem)

        Dim ChildNode As TreeNode
        Dim SubItem As IVSSItem

        ' This is only used to populate the next project level.
        For Each SubItem In objSSProject.Items(False)
            If SubItem.Type = VSSItemType.VSSITEM_PROJECT Then

                ChildNode = New TreeNode
                ' Set the project name
                ChildNode.Text = SubItem.Name
                ' Store the project spec in the treenode tag.
                ChildNode.Tag = SelectedNode.Tag & "/" & SubItem.Name

                ' Only add the project if it hasn't been added before.
                If NodeExists(ChildNode.Text, SelectedNode.Nodes) = -1 Then
                    SelectedNode.Nodes.Add(ChildNode)
                    Console.WriteLine(ChildNode.Text)
                End If
            End If
        Next

    End Sub

#End Region

#Region "Event Handlers"

    Private Sub trvSSProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvSSProjects.Click

        Dim objSSProject As IVSSItem

        ' A click on empty space lists the selected node's files again.
        If mySelectedTreeNode Is Nothing Then Exit Sub

        ' The root tag is "$", so it takes the Else branch and is opened as "$/".
        If CStr(mySelectedTreeNode.Tag) = "$/" Then
            objSSProject = objSSDatabase.VSSItem(CStr(mySelectedTreeNode.Tag), False)
        Else
            objSSProject = objSSDatabase.VSSItem(CStr(mySelectedTreeNode.Tag) & "/", False)
        End If

        ' Populate the treeview nodes with projects
        PopulateTree(mySelectedTreeNode, objSSProject)

    End Sub

    Private Sub trvSSProjects_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvSSProjects.MouseDown

        ' Click carries no position, so the node under the mouse is recorded here first. A press
        ' on empty space keeps the node whose files are listed, which OK hands to the owner.
        Dim PressedNode As TreeNode = Me.trvSSProjects.GetNodeAt(e.X, e.Y)
        If Not PressedNode Is Nothing Then mySelectedTreeNode = PressedNode

    End Sub

    Private Sub trvSSProjects_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvSSProjects.AfterExpand
        Dim objSSProject As IVSSItem

        ' The node being expanded, by the mouse or the keyboard, is loaded, and its files are
        ' listed, so it becomes the selected node.
        mySelectedTreeNode = e.Node
        If CStr(mySelectedTreeNode.Tag) = "$/" Then
            objSSProject = objSSDatabase.VSSItem(CStr(mySelectedTreeNode.Tag), False)
        Else
            objSSProject = objSSDatabase.VSSItem(CStr(mySelectedTreeNode.Tag) & "/", False)
        End If

        ' Populate the treeview nodes with projects
        PopulateTree(mySelectedTreeNode, objSSProject)
    End Sub

    Private Sub btnConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConfigFile.Click

        ' Browsing is only allowed after the Special Config File option is checked.
        If chkSpecialConfigFile.Checked = False Then
            MsgBox("If you want to specify the config file to use, then you must check the Special Config File option." & ControlChars.CrLf & "Otherwise the config files within the chosen directory and sub-directories will be used.", _
            MsgBoxStyle.Information, "Use a specific config file?")
            Exit Sub
        End If
        Dim objFileDialog As New OpenFileDialog
        With objFileDialog
            .CheckPathExists = True
            .CheckFileExists = True
            .Title = "Select the config file to use"
            .FileName = txtConfigFile.Text

            If txtConfigFile.Text = "" Then
                If txtFile.Text = "" Then
                    ' Set the initial directory to \VSS.
                    .InitialDirectory = Application.StartupPath & "\VSS"
                Else
                    ' Set the initial directory to the folder containing the main file.
                    .InitialDirectory = txtFile.Text
                End If
            Else
                ' Set the initial directory to the folder containing the config file.
                .InitialDirectory = txtConfigFile.Text
            End If

            .Filter = "Config files (Config.xml)|Config.xml"

            If .ShowDialog(Me) = DialogResult.OK Then
                ' Any path that contains config.xml passes, for example "myconfig.xml".
                If InStr(1, (LCase(.FileName)), "config.xml", CompareMethod.Text) Then
                    txtConfigFile.Text = .FileName

                Else
                    MsgBox("The file that you selected is an incorrect config file.", MsgBoxStyle.Information, "Incorrect config file")
                    txtConfigFile.Text = ""
                End If
            End If
        End With

        objFileDialog = Nothing

    End Sub

    ''' <summary>
    ''' Owner values are written only when the fields are valid. The Closing handler checks again
    ''' and keeps the dialog open when they are not.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If CBool(Me.ValidateFields) = True Then

            ' The owner is late-bound, so it must have these five members at run time. The root
            ' tag "$" gives "$/", and "$/Proj" gives "$/Proj/".
            Me.mOwner.ManualDirectoryToRun = mySelectedTreeNode.Tag & "/"
            Me.mOwner.ManualFileToRun = txtFile.Text
            Me.mOwner.ManualConfigFile = txtConfigFile.Text
            Me.mOwner.ManualSSLabelName = txtLabel.Text
            Me.mOwner.ManualSSLabelComment = txtLabelComment.Text

        End If

    End Sub

    Private Sub chkAddLabel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddLabel.CheckedChanged

        Me.grpLabel.Enabled = Me.chkAddLabel.Checked

    End Sub

    Private Sub frmManualSSFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objSSProject As IVSSItem

        Dim RootNode As New TreeNode

        ' Get the sourcesafe database object from the calling form.
        objSSDatabase = CType(mOwner.objSSDatabase, VSSDatabase)

        ' CallingForm must be set before the form loads, and the owner must expose objSSDatabase;
        ' both are read late-bound through an Object.
        objSSProject = objSSDatabase.VSSItem("$/", False)

        ' Add the root node.
        RootNode.Text = "$/"
        ' The root tag is "$", not "$/", so child specs built as Tag & "/" & Name come out as
        ' "$/Proj", then "$/Proj/Sub".
        RootNode.Tag = "$"
        trvSSProjects.Nodes.Add(RootNode)

        ' Populate the treeview nodes with projects
        PopulateTree(RootNode, objSSProject)

        ' Set the node with the root directory as the selected one 
        ' because that's the one that was clicked on.
        mySelectedTreeNode = RootNode

        ' Expanding raises AfterExpand, which loads the root again.
        RootNode.Expand()

    End Sub

    Private Sub frmManualSSFile_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Cancel closes the dialog without validation.
        If Me.DialogResult = DialogResult.OK Then
            If Not Me.ValidateFields Then

                MsgBox("There are one or more missing or incorrect parameters. ", MsgBoxStyle.Critical, "Incorrect parameter.")
                ' Cancel the close event.
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub lvwFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFiles.Click

        ' Set the selected listview item to the filename text box.
        txtFile.Text = mySelectedListItem.Text

    End Sub

    Private Sub lvwFiles_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFiles.MouseDown

        ' Recorded here for the Click handler, which uses it without checking for Nothing.
        mySelectedListItem = Me.lvwFiles.GetItemAt(e.X, e.Y)

    End Sub

#End Region

End Class
