Imports Script_Runner_Trial

''' <summary>
''' The Source Safe menu jobs, through frmScriptRunner and its dialogs as the program joins them,
''' on a stand-in database: srcsafe.ini with $/top.sql, $/App/a.sql, $/App/Sub/b.sql and a
''' Config.xml in each project.
''' </summary>
Public Class SourceSafeJobTests

    ''' <summary>
    ''' Path of the empty srcsafe.ini the tests open the database with; labels.txt is read from the
    ''' same folder.
    ''' </summary>
    Private ReadOnly IniFile As String
    ''' <summary>
    ''' Folder the runner writes results into; the directory job's output is read from "SS Project"
    ''' inside it and the file job's from "SS File".
    ''' </summary>
    Private ReadOnly Output As String = NewFolder()
    Private ReadOnly Runner As frmScriptRunner = NewRunner(Output, NewFolder())

    Public Sub New()
        Dim Root As String = NewFolder()
        IniFile = Path.Combine(Root, "srcsafe.ini")
        File.WriteAllText(IniFile, "")
        ' CreateDirectory builds data\App\Sub in one call and returns Sub, so two Parent steps
        ' give the data folder: Root\data\App\Sub goes to App, then to data.
        Dim Data As String = Directory.CreateDirectory(Path.Combine(Root, "data", "App", "Sub")).Parent.Parent.FullName
        WriteScript(Path.Combine(Data, "top.sql"), "SELECT 'top' AS name")
        WriteScript(Path.Combine(Data, "App", "a.sql"), "SELECT 'a' AS name")
        WriteScript(Path.Combine(Data, "App", "Sub", "b.sql"), "SELECT 'b' AS name")
        ' Only App and App\Sub get a config here, not the root, so the top.sql test points
        ' chkSpecialConfigFile at a config of its own.
        DsnConfig(Path.Combine(Data, "App"))
        DsnConfig(Path.Combine(Data, "App", "Sub"))
    End Sub

    ''' <summary>The database the login handler opens.</summary>
    Private Sub OpenDatabase()
        ' Opens the database without going through frmSSLogin, so the directory and file menus can
        ' be driven straight away; the password is empty.
        Runner.objSSDatabase = New SourceSafeTypeLib.VSSDatabase
        Runner.objSSDatabase.Open(IniFile, "tester", "")
    End Sub

    ''' <summary>
    ''' Each label is one line of path, label and comment joined by tabs, as the assertions below
    ''' expect.
    ''' </summary>
    Private Function Labels() As String
        Return File.ReadAllText(Path.Combine(Path.GetDirectoryName(IniFile), "labels.txt"))
    End Function

    ''' <summary>
    ''' Scripts fetched for a run are looked for under VSS in the start folder; an empty result
    ''' shows the job removed them after running.
    ''' </summary>
    Private Function RetrievedScripts() As String()
        Return Directory.GetFiles(Application.StartupPath & "/VSS", "*.sql", SearchOption.AllDirectories)
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub LoginOpensTheDatabaseOrSaysInvalidLogin(ByVal IniExists As Boolean)
        ' Removing the ini makes the path typed into the login dialog point at nothing.
        If Not IniExists Then File.Delete(IniFile)
        Dim Said As New List(Of String)
        Dim Answer As DialogResult
        ' The answers are set up before the click because the handler shows its dialogs modally
        ' and does not return until they close.
        Dim Answers() As Timer = {
            AnswerMessage("Invalid database.", Said),
            AnswerMessage("Invalid login.", Said),
            WhenShown("Visual SourceSafe Login", Sub(Dialog)
                                                     Dim Login As frmSSLogin = Dialog
                                                     Login.txtDatabase.Text = IniFile
                                                     Login.txtUsername.Text = "tester"
                                                     Login.txtPassword.Text = "secret"
                                                     CallPrivate(Login, "ValidateFields")
                                                     Login.btnOK.PerformClick()
                                                     ' A database that does not exist keeps the dialog open.
                                                     Answer = Login.DialogResult
                                                     ' A DialogResult still None after OK means the
                                                     ' dialog stayed open, so Cancel is clicked to let
                                                     ' the menu handler return.
                                                     If Answer = DialogResult.None Then Login.btnCancel.PerformClick()
                                                 End Sub)}

        ' The handler is private, so it is called by name with the sender and empty arguments a
        ' menu click would pass.
        CallPrivate(Runner, "mnuScriptsLocateOthersSourceSafeLogin_Click", Runner, EventArgs.Empty)

        StopWatching(Answers)
        ' OK when the ini exists, None when it is missing and the dialog had to be cancelled.
        Assert.Equal(If(IniExists, DialogResult.OK, DialogResult.None), Answer)
        Assert.Equal(IniExists, Runner.SSLoggedIn)
        Assert.Equal(IniExists, Runner.mnuScriptsLocateOthersSourceSafeDirectory.Enabled)
        Assert.Equal(IniExists, Runner.mnuScriptsLocateOthersSourceSafeSingleFile.Enabled)
        If IniExists Then
            Assert.Empty(Said)
            ' After a good login the location and username are kept in VssConfig.xml under the
            ' start folder.
            Dim Remembered As String = Application.StartupPath & "\VssConfig.xml"
            Assert.Equal(IniFile, XMLConfig.GetLeafValue(Remembered, "VSSDB", "DB", "LOCATION"))
            Assert.Equal("tester", XMLConfig.GetLeafValue(Remembered, "VSSDB", "DB", "USERNAME"))
        Else
            ' The same message may be recorded more than once, so Distinct reduces the check to
            ' which messages appeared: only "Invalid database.", never "Invalid login.".
            Assert.Equal({"Invalid database."}, Said.Distinct())
        End If
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub DirectoryRetrievesLabelsAndRunsTheProject(ByVal IncludeSubProjects As Boolean)
        OpenDatabase()
        Dim Tree As New List(Of String)
        Dim Choose As Timer = WhenShown("Run SourceSafe Directory",
            Sub(Dialog)
                Dim Chooser As frmManualSSDirectory = Dialog
                Dim Root As TreeNode = Chooser.trvSSProjects.Nodes(0)
                ' Joins root, first child and grandchild text; the expected "$/ App Sub" shows the
                ' tree opens with App's subproject already loaded.
                Tree.Add(Root.Text & " " & Root.Nodes(0).Text & " " & Root.Nodes(0).Nodes(0).Text)
                ' The trailing slash is given here, yet the label line written for the project is
                ' "$/App" without it.
                Chooser.txtDirectory.Text = "$/App/"
                Chooser.chkIncludeSubDirectories.Checked = IncludeSubProjects
                Chooser.chkAddLabel.Checked = True
                Chooser.txtLabel.Text = "Release 1"
                Chooser.txtLabelComment.Text = "tried"
                Chooser.btnOK.PerformClick()
            End Sub)

        CallPrivate(Runner, "mnuScriptsLocateOthersSourceSafeDirectory_Click", Runner, EventArgs.Empty)

        StopWatching(Choose)
        Assert.Equal({"$/ App Sub"}, Tree)
        ' One label line for the project as a whole, even when subprojects are run as well.
        Assert.Equal("$/App" & vbTab & "Release 1" & vbTab & "tried" & Environment.NewLine, Labels())
        ' Completed scripts expected: 2 with subprojects (a.sql and b.sql), 1 without.
        WaitForCompleted(Runner, If(IncludeSubProjects, 2, 1))
        Dim Folder As String = Path.Combine(Output, "SS Project")
        ' Each result file is named "<script> Batch 1     Resultset 1" and holds the column header
        ' row, "name" and a tab, then the value row.
        Assert.Contains("name" & vbTab & Environment.NewLine & "a" & vbCrLf, OutputText(Folder, "a.sql Batch 1     Resultset 1"))
        Assert.Equal(IncludeSubProjects, OutputFiles(Folder).Exists(Function(Name) Name.StartsWith("b.sql Batch 1     Resultset 1")))
        Assert.Empty(RetrievedScripts())
    End Sub

    ''' <summary>A project that is gone when retrieval starts ends the worker through its end callback.</summary>
    <Fact>
    Public Sub RetrievalOfAMissingProjectStillEnds()
        OpenDatabase()
        ' IncludeSubDirectories takes the text "True" rather than a Boolean.
        Dim Worker As New clsSSWorker With {.SSDatabase = Runner.objSSDatabase, .SSProject = "$/Gone/",
                                             .LocalStorageDirectory = NewFolder(), .IncludeSubDirectories = "True"}
        Dim Ended As Boolean = False
        Worker.OnclsSSWorkerEnd = Sub(Ending, OnThread) Ended = True
        ' Start runs on the test thread; Ended being true on return shows the end callback ran,
        ' and the FileNotFoundException for the missing project is kept in Exception rather than
        ' thrown.
        Worker.Start(Nothing)
        Assert.True(Ended)
        Assert.IsType(Of FileNotFoundException)(Worker.Exception)
    End Sub

    ''' <summary>
    ''' Projects expanded from the keyboard, after a mouse press on empty space, load their own
    ''' subprojects and files, and OK hands on the project whose files are listed.
    ''' </summary>
    <Fact>
    Public Sub TreesLoadTheProjectTheKeyboardExpands()
        OpenDatabase()
        ' Adds Deep under Sub so that Sub has a subproject of its own to load when App is
        ' expanded.
        Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(IniFile), "data", "App", "Sub", "Deep"))
        Dim Seen As New List(Of String)
        ' A left press at x 2 and two pixels above the tree's bottom edge, where no node is drawn,
        ' before the keyboard-style Expand call.
        Dim PressEmptySpace = Sub(Tree As TreeView) CallPrivate(Tree.FindForm(), "trvSSProjects_MouseDown", Tree, New MouseEventArgs(MouseButtons.Left, 1, 2, Tree.Height - 2, 0))
        Dim Choose() As Timer = {
            WhenShown("Run SourceSafe Directory",
                Sub(Dialog)
                    Dim Chooser As frmManualSSDirectory = Dialog
                    Try
                        PressEmptySpace(Chooser.trvSSProjects)
                        Dim Project As TreeNode = Chooser.trvSSProjects.Nodes(0).Nodes(0)
                        Project.Expand()
                        ' "1 Deep" means that after App is expanded its Sub child lists exactly
                        ' one subproject, Deep.
                        Seen.Add(Project.Nodes(0).Nodes.Count & " " & Project.Nodes(0).Nodes(0).Text)
                    Catch ex As Exception
                        ' Recording the exception's type name lets the final Seen assertion show
                        ' it, and Cancel still closes the dialog.
                        Seen.Add(ex.GetType().Name)
                    End Try
                    Chooser.btnCancel.PerformClick()
                End Sub),
            WhenShown("Run SourceSafe File",
                Sub(Dialog)
                    Dim Chooser As frmManualSSFile = Dialog
                    Try
                        PressEmptySpace(Chooser.trvSSProjects)
                        Chooser.trvSSProjects.Nodes(0).Nodes(0).Expand()
                        ' Expanding App should list its files, a.sql and Config.xml, in that
                        ' order.
                        Seen.Add(String.Join(" ", Chooser.lvwFiles.Items.Cast(Of ListViewItem).Select(Function(Item) Item.Text)))
                        ' A second press on empty space before OK; a.sql must still resolve in
                        ' App, the project whose files are listed.
                        PressEmptySpace(Chooser.trvSSProjects)
                        Chooser.txtFile.Text = "a.sql"
                        Chooser.chkSpecialConfigFile.Checked = True
                        Chooser.txtConfigFile.Text = DsnConfig(NewFolder())
                        Chooser.btnOK.PerformClick()
                    Catch ex As Exception
                        Seen.Add(ex.GetType().Name)
                        Chooser.btnCancel.PerformClick()
                    End Try
                End Sub)}

        CallPrivate(Runner, "mnuScriptsLocateOthersSourceSafeDirectory_Click", Runner, EventArgs.Empty)
        CallPrivate(Runner, "mnuScriptsLocateOthersSourceSafeSingleFile_Click", Runner, EventArgs.Empty)

        StopWatching(Choose)
        ' Seen follows the order of the two menu calls: directory dialog first, file dialog
        ' second.
        Assert.Equal({"1 Deep", "a.sql Config.xml"}, Seen)
        WaitForCompleted(Runner, 1)
        ' Only a.sql runs, from the file job, so its output is under "SS File".
        Assert.Contains("name" & vbTab & Environment.NewLine & "a" & vbCrLf, OutputText(Path.Combine(Output, "SS File"), "a.sql Batch 1     Resultset 1"))
    End Sub

    <Fact>
    Public Sub SingleFileIsFetchedLabelledRunAndDeleted()
        OpenDatabase()
        Dim Files As New List(Of String)
        Dim Choose As Timer = WhenShown("Run SourceSafe File",
            Sub(Dialog)
                Dim Chooser As frmManualSSFile = Dialog
                ' Only top.sql is expected here, the one script directly in the root project.
                For Each Item As ListViewItem In Chooser.lvwFiles.Items
                    Files.Add(Item.Text)
                Next
                Chooser.txtFile.Text = "top.sql"
                Chooser.chkSpecialConfigFile.Checked = True
                Chooser.txtConfigFile.Text = DsnConfig(NewFolder())
                Chooser.chkAddLabel.Checked = True
                Chooser.txtLabel.Text = "Single"
                Chooser.btnOK.PerformClick()
            End Sub)

        CallPrivate(Runner, "mnuScriptsLocateOthersSourceSafeSingleFile_Click", Runner, EventArgs.Empty)

        StopWatching(Choose)
        Assert.Equal({"top.sql"}, Files)
        ' With no label comment typed, the line ends in an empty field after the second tab.
        Assert.Equal("$/top.sql" & vbTab & "Single" & vbTab & Environment.NewLine, Labels())
        WaitForCompleted(Runner, 1)
        Assert.Contains("name" & vbTab & Environment.NewLine & "top" & vbCrLf, OutputText(Path.Combine(Output, "SS File"), "top.sql Batch 1     Resultset 1"))
        ' The fetched top.sql copy is gone once the run completes.
        Assert.Empty(RetrievedScripts())
    End Sub

End Class
