Imports Script_Runner_Trial

''' <summary>
''' The script-running jobs, through frmScriptRunner and clsWorker as the program joins them,
''' against the database that stubs/setup.sh creates.
''' </summary>
Public Class ScriptJobTests

    <Fact>
    Public Sub SingleFileRunsEachBatchOnItsOwnAndIsDeletedAfterTheLast()
        Dim Scripts As String = NewFolder(), Output As String = NewFolder()
        Dim Script As String = Path.Combine(Scripts, "three.sql")
        ' Batch 1 returns no rows, batch 2 inserts and then selects, and batch 3 counts. The count
        ' is 2 only if the temporary table from batch 1 is still there, so all three batches must
        ' share one session.
        WriteScript(Script, "CREATE TEMP TABLE sr_t (n int)",
                    "INSERT INTO sr_t VALUES (1), (2);" & vbCrLf & "SELECT n FROM sr_t ORDER BY n",
                    "SELECT count(*) AS total FROM sr_t")
        ' NewRunner supplies the settings that Load would read, without showing the window.
        Dim Runner As frmScriptRunner = NewRunner(Output, NewFolder())
        Runner.ManualFileToRun = Script
        Runner.ManualConfigFile = DsnConfig(Scripts)
        Runner.ManualDeleteSourceFile = True

        ' "\Local File" names the output subfolder, which is looked up below as
        ' Path.Combine(Output, "Local File").
        CallPrivate(Runner, "ExecuteFile", "\Local File")

        ' Messages are pumped until the worker reaches the completed list. Its single entry is
        ' this script's worker.
        Dim Worker As clsWorker = WaitForCompleted(Runner, 1)(0)
        Dim Folder As String = Path.Combine(Output, "Local File")
        Dim Names As List(Of String) = OutputFiles(Folder)
        ' There is one output file per batch, named by script, batch number and either Non
        ' resultset or Resultset with its number. Sorting the names puts the batches in order.
        Assert.Equal(3, Names.Count)
        Assert.StartsWith("three.sql Batch 1     Non resultset", Names(0))
        Assert.StartsWith("three.sql Batch 2     Resultset 1", Names(1))
        Assert.StartsWith("three.sql Batch 3     Resultset 1", Names(2))
        ' Each column name is followed by a tab, and the header line ends with
        ' Environment.NewLine. Each row ends with CR LF, so the expected text mixes both line
        ' ends.
        Assert.Contains("n" & vbTab & Environment.NewLine & "1" & vbCrLf & "2" & vbCrLf, OutputText(Folder, "three.sql Batch 2"))
        Assert.Contains("total" & vbTab & Environment.NewLine & "2" & vbCrLf, OutputText(Folder, "three.sql Batch 3"))
        Assert.Equal(3, Worker.Batches)
        Assert.False(Worker.ErrorEncountered)
        ' ManualDeleteSourceFile removes the script once its last batch has run.
        Assert.False(File.Exists(Script))
    End Sub

    <Fact>
    Public Sub MonitoredFolderRunsNewScriptsUntilMonitoringIsSwitchedOff()
        Dim Watched As String = NewFolder(), Output As String = NewFolder()
        WriteSettings(Watched, Output)
        ' Without TRUSTEDCONNECTION the config logs on with its user name and password.
        WriteConfig(Watched, "DATABASETYPE", "SQLSERVER", "SERVER", "localhost", "DATABASE", "scriptrunner",
                    "USERNAME", "scriptrunner", "PASSWORD", "scriptrunner")
        Dim Runner As frmScriptRunner = NewRunner(Output, NewFolder())
        ' The watcher is wired by hand, as Load would wire it, with the private OnCreated bound by
        ' name to take each new file.
        SetField(Runner, "ScriptDirectory", Watched)
        Dim Watcher As FileSystemWatcher = GetField(Runner, "MyFileWatcher")
        AddHandler Watcher.Created, [Delegate].CreateDelegate(GetType(FileSystemEventHandler), Runner, "OnCreated")
        Watcher.Path = Watched
        Watcher.EnableRaisingEvents = True
        ' Monitoring is marked on before the first script is written.
        Runner.mnuScriptsMonitoring.Checked = True

        WriteScript(Path.Combine(Watched, "watched.sql"), "SELECT current_user AS who")
        WaitForCompleted(Runner, 1)
        ' current_user returning scriptrunner shows that the config's user name and password were
        ' used to log on.
        Assert.Contains("who" & vbTab & Environment.NewLine & "scriptrunner" & vbCrLf, OutputText(Output, "watched.sql Batch 1     Resultset 1"))

        Dim Said As New List(Of String)
        ' "Path does not exist." must not show. Only the stop question is expected, and it is
        ' answered Yes.
        Dim Answers() As Timer = {AnswerMessage("Path does not exist.", Said),
                                         WhenShown("Stop monitoring?", Sub(Box)
                                                                           Said.Add(Box.Text)
                                                                           Press(Box, "Yes")
                                                                       End Sub)}
        ' With monitoring checked, the click asks whether to stop, and Yes unchecks it.
        CallPrivate(Runner, "mnuScriptsMonitoring_Click", Runner, EventArgs.Empty)
        StopWatching(Answers)
        Assert.Equal({"Stop monitoring?"}, Said)
        Assert.False(Runner.mnuScriptsMonitoring.Checked)
        WriteScript(Path.Combine(Watched, "ignored.sql"), "SELECT 1")
        ' The pause, followed by pumping messages, gives the watcher time to report ignored.sql. A
        ' completed count still at 1 shows the file was not run.
        Threading.Thread.Sleep(2000)
        Application.DoEvents()
        Assert.Equal(1, CType(GetField(Runner, "_completeclsWorkerList"), ArrayList).Count)

        ' A second click turns monitoring back on without any dialog, since no timer is left to
        ' answer one, and again.sql is then run.
        CallPrivate(Runner, "mnuScriptsMonitoring_Click", Runner, EventArgs.Empty)
        Assert.True(Runner.mnuScriptsMonitoring.Checked)
        WriteScript(Path.Combine(Watched, "again.sql"), "SELECT 2 AS two")
        WaitForCompleted(Runner, 2)
    End Sub

    ''' <summary>Mono raises Load again when a restore from the tray re-creates the window.</summary>
    <Fact>
    Public Sub RestoreFromTheTrayDoesNotLoadTheWindowAgain()
        WriteSettings(NewFolder(), NewFolder())
        CopyTrialIcon()
        Dim Runner As New frmScriptRunner
        Runner.Show()
        ' What minimising does in the Resize handler; without a window manager Xvfb does not minimise.
        Runner.ShowInTaskbar = False
        CallPrivate(Runner, "mnuNotifyIconRestore_Click", Runner, EventArgs.Empty)
        ' Splitting the caption on the trial phrase leaves exactly one piece after it, so the
        ' phrase appears only once.
        Assert.Single(Runner.Text.Split({"trial uses left."}, StringSplitOptions.None).Skip(1))
        Runner.Close()
    End Sub

    <Fact>
    Public Sub ExitStopsWatchingTheMonitoredFolder()
        Dim Runner As frmScriptRunner = NewRunner(NewFolder(), NewFolder())
        Dim Watcher As FileSystemWatcher = GetField(Runner, "MyFileWatcher")
        Watcher.Path = NewFolder()
        Watcher.EnableRaisingEvents = True
        ' The closing handler is called directly with a fresh CancelEventArgs, and afterwards the
        ' watcher must raise no more events.
        CallPrivate(Runner, "frmScriptRunner_Closing", Runner, New System.ComponentModel.CancelEventArgs())
        Assert.False(Watcher.EnableRaisingEvents)
    End Sub

    <Fact>
    Public Sub DirectoryRunsEachScriptWithItsFoldersConfigAndSkipsConfigFiles()
        Dim Scripts As String = NewFolder(), Output As String = NewFolder()
        Dim SubFolder As String = Directory.CreateDirectory(Path.Combine(Scripts, "access")).FullName
        ' TRUSTEDCONNECTION True with an empty user name and password must log on as the account
        ' running the tests, which Environment.UserName gives.
        WriteConfig(Scripts, "DATABASETYPE", "SQLSERVER", "SERVER", "localhost", "DATABASE", "scriptrunner",
                    "USERNAME", "", "PASSWORD", "", "TRUSTEDCONNECTION", "True")
        WriteScript(Path.Combine(Scripts, "trusted.sql"), "SELECT current_user AS who")
        Dim AccessFile As String = Path.Combine(NewFolder(), "local.mdb")
        ' An empty local.mdb is enough for the file to exist. The subfolder's MSACCESS config
        ' names it.
        File.WriteAllText(AccessFile, "")
        WriteConfig(SubFolder, "DATABASETYPE", "MSACCESS", "FILENAME", AccessFile, "USERNAME", "", "PASSWORD", "")
        WriteScript(Path.Combine(SubFolder, "access.sql"), "SELECT 'from access' AS source")
        Dim Runner As frmScriptRunner = NewRunner(Output, NewFolder())
        Runner.ManualDirectoryToRun = Scripts
        ' With ManualConfigFile empty, each script takes the Config.xml of its own folder, so the
        ' two scripts reach different databases.
        Runner.ManualConfigFile = ""
        Runner.ManualIncludeSubDirectories = True

        CallPrivate(Runner, "ExecuteDirectory", "\Local Directory")

        WaitForCompleted(Runner, 2)
        Dim Folder As String = Path.Combine(Output, "Local Directory")
        ' Two outputs, one per script, show that the Config.xml files are not run as scripts.
        Assert.Equal(2, OutputFiles(Folder).Count)
        Assert.Contains("who" & vbTab & Environment.NewLine & Environment.UserName & vbCrLf, OutputText(Folder, "trusted.sql Batch 1     Resultset 1"))
        Assert.Contains("source" & vbTab & Environment.NewLine & "from access" & vbCrLf, OutputText(Folder, "access.sql Batch 1     Resultset 1"))
        ' An empty error box means neither script reported an error.
        Assert.Equal("", Runner.rtfErrors.Text)
    End Sub

    <Theory>
    <InlineData("bad SQL", "Error executing command.")>
    <InlineData("failed connection", "Unable to connect to database.")>
    <InlineData("missing config", "was not found.")>
    <InlineData("unknown type", "Unknown database type. Unable to process file.")>
    <InlineData("missing Access file", "Unable to process file.")>
    <InlineData("unwritable output", "Unable to write output file.")>
    Public Sub ErrorsGoToTheErrorBoxAndLogAndTheFileStillCompletes(ByVal Fault As String, ByVal Message As String)
        Dim Scripts As String = NewFolder(), ErrorLogs As String = NewFolder()
        ' An output file name, the script's and the batch's, longer than a file name may be.
        Dim Script As String = Path.Combine(Scripts, If(Fault = "unwritable output", New String("x"c, 220), "faulty") & ".sql")
        WriteScript(Script, If(Fault = "bad SQL", "SELEC nothing", "SELECT 1"))
        ' Reads the program's open-connection counter (True opens it read-only) so the count can
        ' be compared after the run.
        Dim Connections As New PerformanceCounter("Script Runner Application Trial", "Database Connections", True)
        Dim OpenBefore As Long = Connections.RawValue
        ' Each case is set up through the script folder's Config.xml: a working DSN for the SQL
        ' and output cases, an unknown DSN, an unknown type, or an absent Access file. "missing
        ' config" writes none.
        Select Case Fault
            Case "bad SQL", "unwritable output" : DsnConfig(Scripts)
            Case "failed connection" : WriteConfig(Scripts, "DSN", "NoSuchDataSource")
            Case "unknown type" : WriteConfig(Scripts, "DATABASETYPE", "ORACLE")
            Case "missing Access file" : WriteConfig(Scripts, "DATABASETYPE", "MSACCESS", "FILENAME", Path.Combine(Scripts, "gone.mdb"))
        End Select
        Dim Runner As frmScriptRunner = NewRunner(NewFolder(), ErrorLogs)
        Runner.ManualFileToRun = Script
        Runner.ManualConfigFile = ""
        Runner.ManualDeleteSourceFile = True

        CallPrivate(Runner, "ExecuteFile", "\Local File")

        WaitForCompleted(Runner, 1)
        ' ManualDeleteSourceFile is True, yet the script must remain after a failed run.
        Assert.True(File.Exists(Script))
        ' Equal counts before and after show that the failing run closed any connection it opened.
        Assert.Equal(OpenBefore, Connections.RawValue)
        ' Every case adds a line that starts "Unable to process: " with the script path, followed
        ' by its own message.
        Assert.Contains("Unable to process: " & Script & ": ", Runner.rtfErrors.Text)
        Assert.Contains(Message, Runner.rtfErrors.Text)
        ' Single() requires exactly one error log file in ErrorLogs.
        Dim ErrorLog As String = File.ReadAllText(Directory.GetFiles(ErrorLogs, "* Application Error Log.txt").Single())
        Assert.Contains(Message, ErrorLog)
        ' The last status line shows that the file still completed.
        Assert.Contains("Completed: (Manual) " & Script, Runner.lstStatus.Items(Runner.lstStatus.Items.Count - 1).ToString())
    End Sub

    ''' <summary>A log write that fails leaves both logs free for the workers' next lines.</summary>
    <Fact>
    Public Sub FailedLogWritesLeaveTheLogsUsable()
        Dim NotAFolder As String = Path.Combine(NewFolder(), "file")
        ' A plain file sits where a folder is expected, so neither log folder below it can be
        ' created.
        File.WriteAllText(NotAFolder, "")
        Dim Runner As frmScriptRunner = NewRunner(NewFolder(), Path.Combine(NotAFolder, "errors"))
        SetField(Runner, "ProcessLog", True)
        SetField(Runner, "ProcessLogDirectory", Path.Combine(NotAFolder, "process"))
        ' Each failed write surfaces to the caller as an IOException.
        Assert.ThrowsAny(Of IOException)(Sub() Runner.AddToLog("lost", False, True))
        Assert.ThrowsAny(Of IOException)(Sub() Runner.AddToErrorLog("lost", False, True))

        Dim Logs As String = NewFolder()
        SetField(Runner, "ProcessLogDirectory", Logs)
        SetField(Runner, "ErrorLogDirectory", Logs)
        ' From a pool thread, with both logs now pointing at a real folder, the task must finish
        ' within ten seconds and leave two files, one per log.
        Dim Worker As Task = Task.Run(Sub()
                                          Runner.AddToLog("kept", False, True)
                                          Runner.AddToErrorLog("kept", False, True)
                                      End Sub)
        Assert.True(Worker.Wait(10000))
        Assert.Equal(2, Directory.GetFiles(Logs).Length)
    End Sub

    ''' <summary>Under Mono a control changed from a pool thread hangs the program once the list scrolls.</summary>
    <Fact>
    Public Sub WorkersChangeTheWindowOnlyOnItsOwnThread()
        Dim Scripts As String = NewFolder()
        Dim Script As String = Path.Combine(Scripts, "faulty.sql")
        ' A good batch followed by a bad one makes the worker both add status lines and report an
        ' error.
        WriteScript(Script, "SELECT 1 AS one", "SELEC nothing")
        DsnConfig(Scripts)
        Dim Runner As frmScriptRunner = NewRunner(NewFolder(), NewFolder())
        ' With its handle made, the window has a thread of its own, as when it is shown.
        Dim Handle As IntPtr = Runner.Handle
        ' The test thread owns the handle. Elsewhere counts handler calls from any other thread,
        ' using Interlocked because those calls may come from pool threads.
        Dim WindowThread As Integer = Threading.Thread.CurrentThread.ManagedThreadId, Elsewhere As Integer = 0
        Dim Record As EventHandler = Sub(sender, e)
                                         If Threading.Thread.CurrentThread.ManagedThreadId <> WindowThread Then Threading.Interlocked.Increment(Elsewhere)
                                     End Sub
        ' Each of these events fires when its control changes, so any change made off the window's
        ' thread is counted.
        AddHandler Runner.lstStatus.SelectedIndexChanged, Record
        AddHandler Runner.rtfErrors.TextChanged, Record
        AddHandler Runner.lblCompleteThreads.TextChanged, Record
        Runner.ManualFileToRun = Script
        Runner.ManualConfigFile = ""

        CallPrivate(Runner, "ExecuteFile", "\Local File")

        WaitForCompleted(Runner, 1)
        Dim Deadline As Date = Now.AddSeconds(60)
        ' The completed-count label can change after the worker enters the completed list, so
        ' messages are pumped until it reads 1 or sixty seconds pass.
        While Runner.lblCompleteThreads.Text <> "1" AndAlso Now < Deadline
            Application.DoEvents()
        End While
        Assert.Equal(0, Elsewhere)
        Assert.Contains("Completed: (Manual) " & Script, Runner.lstStatus.Items(Runner.lstStatus.Items.Count - 1).ToString())
        Assert.Contains("Error executing command.", Runner.rtfErrors.Text)
        Assert.Equal("1", Runner.lblCompleteThreads.Text)
        ' Dispose is used because the window was never shown.
        Runner.Dispose()
    End Sub

    <Fact>
    Public Sub ConfigFilesReadsTestsAndWritesTheMonitoredFoldersConfig()
        Dim Watched As String = NewFolder()
        WriteSettings(Watched, NewFolder())
        Dim ConfigFile As String = WriteConfig(Watched, "DATABASETYPE", "SQLSERVER", "SERVER", "localhost", "DATABASE", "scriptrunner",
                                               "USERNAME", "scriptrunner", "PASSWORD", "scriptrunner")
        Dim Editor As New frmMonitoringConfigFile
        Editor.Show()
        ' Loading reads the monitored folder's Config.xml. SERVER and DATABASE with no DSN show as
        ' DSNless SQL Server, and the absent TRUSTEDCONNECTION leaf leaves the box unchecked.
        Assert.Equal("DSNless", Editor.cboConnectionType.Text)
        Assert.Equal("Microsoft SQL Server", Editor.cboDatabaseType.Text)
        Assert.Equal("scriptrunner", Editor.txtDSNlessSQLServerUsername.Text)
        Assert.False(Editor.chkTrustedConnection.Checked)

        ' OK with a required field empty writes nothing.
        Editor.txtDSNlessServer.Text = ""
        CallPrivate(Editor, "btnOK_Click", Editor, EventArgs.Empty)
        ' SERVER still reads localhost, proving the rejected OK wrote nothing.
        Assert.Equal("localhost", XMLConfig.GetLeafValue(ConfigFile, "CONNSTRING", "PROPERTIES", "SERVER"))
        Editor.txtDSNlessServer.Text = "localhost"

        Dim Said As New List(Of String)
        ' Each connection test reports through a message box, and Said records them in order.
        Dim Answers() As Timer = {AnswerMessage("Successful connection.", Said), AnswerMessage("Unable to connect to the database.", Said)}
        CallPrivate(Editor, "btnTestConnection_Click", Editor, EventArgs.Empty)
        ' An unknown database name makes the second test fail to connect.
        Editor.txtDSNlessDatabase.Text = "no_such_database"
        CallPrivate(Editor, "btnTestConnection_Click", Editor, EventArgs.Empty)
        StopWatching(Answers)
        Assert.Equal({"Successful connection.", "Unable to connect to the database."}, Said)

        Editor.chkTrustedConnection.Checked = True
        ' This OK writes the edited database name, and writes TRUSTEDCONNECTION as the text True.
        CallPrivate(Editor, "btnOK_Click", Editor, EventArgs.Empty)
        Editor.Close()
        Assert.Equal("no_such_database", XMLConfig.GetLeafValue(ConfigFile, "CONNSTRING", "PROPERTIES", "DATABASE"))
        Assert.Equal("True", XMLConfig.GetLeafValue(ConfigFile, "CONNSTRING", "PROPERTIES", "TRUSTEDCONNECTION"))
    End Sub

    <Fact>
    Public Sub ViewErrorLogOpensTheChosenFile()
        Dim ErrorLogs As String = NewFolder()
        Dim LogFile As String = Path.Combine(ErrorLogs, "1-2-2026 Application Error Log.txt")
        File.WriteAllText(LogFile, "logged line")
        Dim Runner As frmScriptRunner = NewRunner(NewFolder(), ErrorLogs)
        ' The file dialog is answered by typing the log's full path into its file-name box and
        ' pressing Open.
        Dim Choose As Timer = WhenShown("Open", Sub(Dialog)
                                                           TypeInto(Dialog, LogFile)
                                                           Press(Dialog, "Open")
                                                       End Sub)
        CallPrivate(Runner, "mnuLogsViewErrorLog_Click", Runner, EventArgs.Empty)
        StopWatching(Choose)
        ' Exactly one log viewer must be open, titled with the chosen path and showing the file's
        ' text.
        Dim Viewer As frmViewLog = Application.OpenForms.OfType(Of frmViewLog)().Single()
        Assert.Equal("View Log: " & LogFile, Viewer.Text)
        Assert.Equal("logged line", Viewer.rtfLogContents.Text.Trim())
        Viewer.Close()
    End Sub

End Class
