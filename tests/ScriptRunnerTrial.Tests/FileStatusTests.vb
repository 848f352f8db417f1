Imports Script_Runner_Trial

Public Class FileStatusTests

    ''' <summary>A node shows its own file when list positions differ from Ids, as after a clear.</summary>
    <Fact>
    Public Sub SelectedFileShowsItsOwnDetailsWhateverItsId()
        ' Ids 2 and 0 are set against list positions 0 and 1, so node 0 holds the worker with Id 2
        ' and node 1 the worker with Id 0.
        Dim Later As New clsWorker With {.Id = 2, .FileName = "later.sql", .OutputDirectory = "out"}
        Dim Earlier As New clsWorker With {.Id = 0, .FileName = "earlier.sql", .OutputDirectory = "out"}
        Dim Status As New frmListFileStatus With {.FileStatusList = New ArrayList({Later, Earlier})}
        Dim Said As New List(Of String)
        ' Any "Status unavailable for item." box is answered and recorded in Said, and the final
        ' Assert.Empty requires that none appeared while either node was selected.
        Dim Answer As Timer = AnswerMessage("Status unavailable for item.", Said)
        Status.Show()

        Status.trvFiles.SelectedNode = Status.trvFiles.Nodes(0)
        Assert.Equal("later.sql", Status.lblFilename.Text)
        Status.trvFiles.SelectedNode = Status.trvFiles.Nodes(1)
        Assert.Equal("earlier.sql", Status.lblFilename.Text)

        StopWatching(Answer)
        Status.Close()
        Assert.Empty(Said)
    End Sub

End Class
