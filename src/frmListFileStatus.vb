' Lists the items of an assigned ArrayList in a tree by file name and shows the selected item's
' fields in labels and a text box. The caller must set FileStatusList before the form loads,
' because Load builds the tree from it. Selecting a node looks its tagged item up in that same
' list; if the lookup or any field read fails, the user may rebuild the tree.
#Region " Imports "
#End Region

Public Class frmListFileStatus
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Vars "

    ''' <summary>
    ''' Shared by LoadTree and the selection handler. Its items are read late-bound by member name.
    ''' </summary>
    Private mFileStatusList As ArrayList

#End Region

#Region " Properties "

    Public Property FileStatusList() As ArrayList
        Get
            Return mFileStatusList
        End Get
        Set(ByVal Value As ArrayList)
            mFileStatusList = Value
        End Set
    End Property

#End Region

    Private Sub frmListFileStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTree()
    End Sub

    Private Sub trvFiles_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvFiles.AfterSelect
        Try
            ' Each node's Tag holds the item itself, looked up here by its current position in the
            ' list. An item no longer in the list, or a late-bound member that fails, drops into
            ' the catch below.
            Dim Index As Integer = mFileStatusList.IndexOf(e.Node.Tag)
            Me.lblFilename.Text = mFileStatusList(Index).FileName
            Me.lblOutputDirectory.Text = mFileStatusList(Index).OutputDirectory
            Me.lblManualScript.Text = mFileStatusList(Index).ManualScript
            Me.lblStartTime.Text = mFileStatusList(Index).ScriptStartTime
            Me.lblDuration.Text = mFileStatusList(Index).ScriptDuration.ToString
            Me.lblResultsets.Text = mFileStatusList(Index).Resultsets
            Me.lblBatches.Text = mFileStatusList(Index).Batches
            Me.lblErrorEncountered.Text = mFileStatusList(Index).ErrorEncountered
            Me.txtFileText.Text = mFileStatusList(Index).FileText
        Catch ex As Exception
            If MsgBox("Unable to view the selected item because the status of this item has changed." & ControlChars.CrLf & "Do you want to refresh the data?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Status unavailable for item.") = MsgBoxResult.Yes Then
                LoadTree()
            End If
        End Try
    End Sub

    Private Sub LoadTree()
        ' Clearing first keeps a refresh from leaving duplicate nodes.
        trvFiles.Nodes.Clear()

        Dim intCount As Integer
        ' With an empty list this runs from 0 To -1, so no nodes are added.
        For intCount = 0 To mFileStatusList.Count - 1
            Dim tn As New TreeNode
            ' The node keeps a reference to the item itself, so IndexOf in the selection handler
            ' can locate it again.
            tn.Tag = mFileStatusList(intCount)
            tn.Text = mFileStatusList(intCount).filename

            trvFiles.Nodes.Add(tn)
        Next

        ' The check runs after the loop. An empty list still gets a cleared tree, then shows the
        ' message and closes the form.
        If mFileStatusList.Count = 0 Then
            MsgBox("There are no files for the status that you have chosen.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "No files to show.")
            Me.Close()
        End If
    End Sub
End Class
