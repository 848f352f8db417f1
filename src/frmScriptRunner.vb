' Runs script files through clsWorker objects, started either when a FileSystemWatcher reports a
' new file in the monitored directory or when the user picks a local file, a local directory, or a
' SourceSafe file or project from the menus. Settings come from Settings.XML beside the
' executable. The Load handler reads them, and the options handler reads them again; they are
' copied onto every worker before its Go is called. Each worker is added to the pending list under
' _threadListLock, and the clsWorkerStart and clsWorkerEnd callbacks then move it to the active
' and complete lists and refresh the counts on the form and in the tray icon text. Countdown
' fields cap how many detected files, manual files and manual directories may run before the
' matching menus or the watcher are switched off.
Imports System.IO
Imports System.Threading
Imports ADODB
Imports SourceSafeTypeLib

Public Class frmScriptRunner

    ''' <summary>
    ''' Remaining Created events OnCreated will accept. It is tested for zero before being
    ''' decremented, so starting at 20 the first twenty events run and the twenty-first turns the
    ''' watcher and its menu off.
    ''' </summary>
    Private mMaxDetectedFiles As Short = 20
    ''' <summary>
    ''' Remaining manual directory runs. ExecuteDirectory decrements it first and disables both
    ''' directory menus when it reaches zero, but still runs that last directory, so a start value
    ''' of 10 allows exactly ten runs.
    ''' </summary>
    Private mManualDirectories As Short = 10
    ''' <summary>
    ''' Remaining manual single-file runs, counted down by ExecuteFile in the same way as
    ''' mManualDirectories: with 10, the tenth run disables both single-file menus and still
    ''' executes.
    ''' </summary>
    Private mManualFiles As Short = 10

    ''' <summary>
    ''' Set by CancelScripts. ExecuteDirectory checks it before every file and every queued
    ''' directory, and the Closing handler skips its whole shutdown prompt when it is already set.
    ''' </summary>
    Private mCanceled As Boolean        'Used to determine if the monitoring was canceled.

    'Local Files
    Private mManualFileToRun As String
    ''' <summary>
    ''' Passed as ConfigFile to every manually started worker; workers started by the watcher get an
    ''' empty string instead.
    ''' </summary>
    Private mManualConfigFile As String    'Stores the directory to get a config file from.

    ''' <summary>
    ''' Both SourceSafe handlers force this to True before they run the retrieved copies. Watcher
    ''' workers are always given False.
    ''' </summary>
    Private mManualDeleteSourceFile As Boolean  'Store if the source file should be deleted once completed.

    'Local Directories
    Private mManualDirectoryToRun As String
    ''' <summary>
    ''' Chooses between a flat listing of mManualDirectoryToRun and the breadth-first walk in
    ''' ExecuteDirectory. It is also handed as a string to the SourceSafe project retrieval form.
    ''' </summary>
    Private mManualIncludeSubDirectories As Boolean

    'SS Files
    Private mManualSSLabelName As String
    ''' <summary>
    ''' When the label name is not empty, the SourceSafe handlers apply this label and comment to
    ''' the chosen item before running it. A labelling failure only shows a message, and processing
    ''' goes on.
    ''' </summary>
    Private mManualSSLabelComment As String

    'SS General
    Private mSSUsername As String
    ''' <summary>
    ''' The login handler passes these three values to Open. mSSLoggedIn becomes True only after
    ''' Open returns without an exception.
    ''' </summary>
    Private mSSPassword As String
    Private mSSDatabase As String
    Private mSSLoggedIn As Boolean

    ''' <summary>
    ''' Names the performance counter category, appears in messages, and is copied onto every worker
    ''' as ParentApplicationName.
    ''' </summary>
    Private mParentApplicationName As String = "Script Runner Application Trial"
    ''' <summary>
    ''' Created anew on each successful login. The SourceSafe menu handlers call VSSItem on it, so
    ''' they depend on a login having succeeded first; the login handler enables those menus only
    ''' after Open succeeds.
    ''' </summary>
    Private mobjSSDatabase As SourceSafeTypeLib.IVSSDatabase

    ''' <summary>
    ''' Configured once in Load, where its Created event is wired to OnCreated. The Closing handler
    ''' and an aborted Load set it to Nothing.
    ''' </summary>
    Private MyFileWatcher As New FileSystemWatcher()

    ''' <summary>
    ''' The fields below hold the settings read from Settings.XML. Load always sets the two
    ''' print-command flags to False, and the worker creation code copies all of them onto each new
    ''' worker.
    ''' </summary>
    Private ErrorLog As Boolean
    Private ErrorLogDirectory As String
    Private ErrorLogPrintCommand As Boolean
    Private ProcessLog As Boolean
    Private ProcessLogDirectory As String
    Private ProcessLogPrintCommand As Boolean
    ''' <summary>
    ''' The monitored path. It is also used by the single-file handler to refuse files under this
    ''' folder while monitoring is on.
    ''' </summary>
    Private ScriptDirectory As String
    Private IncludeSubDirectories As Boolean
    ''' <summary>
    ''' Watcher workers write here directly. Manual runs append a fixed subfolder name, such as
    ''' \Local File.
    ''' </summary>
    Private OutputDirectory As String
    Private BatchSeperator As String
    ''' <summary>
    ''' Load reads it with a default of -1 and treats -1 as a missing setting.
    ''' </summary>
    Private CommandTimeOut As Long
    Private TimeBatchExecution As Boolean

    ''' <summary>
    ''' The two log-file locks serialize appends to the daily files. _statusLock and _ErrorLock wrap
    ''' the updates of the status list and the error box.
    ''' </summary>
    Private _ErrorLogLock As New System.Threading.ReaderWriterLock()
    Private _ProcessLogLock As New System.Threading.ReaderWriterLock()
    ''' <summary>
    ''' Next worker id. Each new worker takes the current value and the field is then incremented,
    ''' so ids count up from 0 in creation order.
    ''' </summary>
    Private _clsWorkerId As Integer
    Private _statusLock As New System.Threading.ReaderWriterLock()
    Private _ErrorLock As New System.Threading.ReaderWriterLock()

    ''' <summary>
    ''' Maps the hash code of a worker's thread to the id of the worker running on it. clsWorkerEnd
    ''' writes 0 into the entry instead of removing it.
    ''' </summary>
    Private _threadList As New Hashtable()
    ''' <summary>
    ''' A worker sits in the pending list from creation until clsWorkerStart, in the active list
    ''' until clsWorkerEnd, and in the complete list until the Clear Completed menu empties it. All
    ''' three lists are guarded by _threadListLock.
    ''' </summary>
    Private _completeclsWorkerList As New ArrayList()
    Private _pendingclsWorkerList As New ArrayList()
    Private _activeclsWorkerList As New ArrayList()
    Private _threadListLock As New ReaderWriterLock()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Plain accessors over the manual-run and SourceSafe fields. The menu handlers read the
    ''' backing fields right after their dialogs return OK.
    ''' </summary>
    Public Property ManualFileToRun() As String
        Get
            Return mManualFileToRun
        End Get

        Set(ByVal Value As String)
            mManualFileToRun = Value
        End Set
    End Property

    Public Property ManualConfigFile() As String
        Get
            Return mManualConfigFile
        End Get

        Set(ByVal Value As String)
            mManualConfigFile = Value
        End Set
    End Property
    Public Property ManualDeleteSourceFile() As Boolean
        Get
            Return mManualDeleteSourceFile
        End Get

        Set(ByVal Value As Boolean)
            mManualDeleteSourceFile = Value
        End Set
    End Property


    Public Property ManualDirectoryToRun() As String
        Get
            Return mManualDirectoryToRun
        End Get

        Set(ByVal Value As String)
            mManualDirectoryToRun = Value
        End Set
    End Property

    Public Property ManualIncludeSubDirectories() As Boolean
        Get
            Return mManualIncludeSubDirectories
        End Get

        Set(ByVal Value As Boolean)
            mManualIncludeSubDirectories = Value
        End Set
    End Property


    Public Property SSUserName() As String
        Get
            Return mSSUsername
        End Get

        Set(ByVal Value As String)
            mSSUsername = Value
        End Set
    End Property

    Public Property SSPassword() As String
        Get
            Return mSSPassword
        End Get

        Set(ByVal Value As String)
            mSSPassword = Value
        End Set
    End Property

    Public Property SSDatabase() As String
        Get
            Return mSSDatabase
        End Get

        Set(ByVal Value As String)
            mSSDatabase = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the open SourceSafe database. The project handler also gives the same object to the
    ''' retrieval form through its SSDatabase property.
    ''' </summary>
    Public Property objSSDatabase() As SourceSafeTypeLib.IVSSDatabase
        Get
            Return mobjSSDatabase
        End Get

        Set(ByVal Value As SourceSafeTypeLib.IVSSDatabase)
            mobjSSDatabase = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only; the login handler is the one place in this class that sets the backing field.
    ''' </summary>
    Public ReadOnly Property SSLoggedIn() As Boolean
        Get
            Return mSSLoggedIn
        End Get
    End Property

    Public Property ManualSSLabelName() As String
        Get
            Return mManualSSLabelName
        End Get

        Set(ByVal Value As String)
            mManualSSLabelName = Value
        End Set
    End Property

    Public Property ManualSSLabelComment() As String
        Get
            Return mManualSSLabelComment
        End Get

        Set(ByVal Value As String)
            mManualSSLabelComment = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts a single worker for mManualFileToRun. Its output goes to OutputDirectory joined with
    ''' OutputSubDirectory, so an output path C:\Out with \Local File gives C:\Out\Local File.
    ''' </summary>
    Private Sub ExecuteFile(ByVal OutputSubDirectory As String)
        Dim CurrentclsWorker As clsWorker

        ' The quota message is shown with ShowDialog, which is modal, so the run itself starts
        ' only after that window closes.
        mManualFiles = mManualFiles - 1
        If mManualFiles = 0 Then
            Me.mnuScriptsLocateOthersWindowsSingleFile.Enabled = False
            Me.mnuScriptsLocateOthersSourceSafeSingleFile.Enabled = False

            Dim objMessage As New frmShowMessage
            objMessage.lblMessage.Text = "The maximum number of manually executed files have been executed for the trial version."
            objMessage.ShowWindowDurationSeconds = 7
            objMessage.ShowDialog(Me)
        End If

        CurrentclsWorker = New clsWorker

        CurrentclsWorker.ManualScript = True
        ' The file's own folder becomes the worker's script root, unlike watcher workers, which
        ' get ScriptDirectory.
        CurrentclsWorker.ScriptsRootDirectory = Directory.GetParent(mManualFileToRun).ToString
        CurrentclsWorker.FileName = mManualFileToRun
        CurrentclsWorker.DeleteSourceFile = mManualDeleteSourceFile
        CurrentclsWorker.ConfigFile = mManualConfigFile
        CurrentclsWorker.OutputDirectory = OutputDirectory & OutputSubDirectory
        CurrentclsWorker.ErrorLogPrintCommand = ErrorLogPrintCommand
        CurrentclsWorker.ProcessLogPrintCommand = ProcessLogPrintCommand
        CurrentclsWorker.BatchSeperator = BatchSeperator
        CurrentclsWorker.CommandTimeOut = CommandTimeOut
        CurrentclsWorker.TimeBatchExecution = TimeBatchExecution
        CurrentclsWorker.ParentApplicationName = mParentApplicationName
        ' Ids come from the shared counter, so each worker this form creates gets the next number
        ' in sequence.
        CurrentclsWorker.Id = _clsWorkerId
        _clsWorkerId += 1

        ' With these delegates the worker reports back to clsWorkerStart and clsWorkerEnd, which
        ' move it between the lists and refresh the counts.
        CurrentclsWorker.Owner = Me
        CurrentclsWorker.OnclsWorkerStart = New clsWorker.clsWorkerStart(AddressOf clsWorkerStart)
        CurrentclsWorker.OnclsWorkerEnd = New clsWorker.clsWorkerEnd(AddressOf clsWorkerEnd)

        ' The worker must be in the pending list before Go. If the start callback ran first, its
        ' Remove would find nothing and the later Add would leave the worker counted as pending
        ' forever.
        _threadListLock.AcquireWriterLock(-1)
        _pendingclsWorkerList.Add(CurrentclsWorker)
        _threadListLock.ReleaseWriterLock()

        ' After Go the form keeps the worker only through the lists; the local reference is
        ' dropped.
        CurrentclsWorker.Go()
        CurrentclsWorker = Nothing
    End Sub

    ''' <summary>
    ''' Starts one worker per file in mManualDirectoryToRun, either for that folder alone or for its
    ''' whole tree. Names ending in config.xml, in any letter case, are skipped, and every worker
    ''' writes to the same output folder.
    ''' </summary>
    Private Sub ExecuteDirectory(ByVal OutputSubDirectory As String)
        Dim FileName As String
        Dim DirectoryNames() As String
        Dim FileNames() As String
        Dim CurrentDirectory As String
        Dim CurrentclsWorker As clsWorker
        Dim DirectoriesNeedingProcessing As Collection

        ' Counted down before any file runs, exactly as in ExecuteFile.
        mManualDirectories = mManualDirectories - 1
        If mManualDirectories = 0 Then
            Me.mnuScriptsLocateOthersWindowsDirectory.Enabled = False
            Me.mnuScriptsLocateOthersSourceSafeDirectory.Enabled = False

            Dim objMessage As New frmShowMessage
            objMessage.lblMessage.Text = "The maximum number of manually executed directories or projects have been executed for the trial version."
            objMessage.ShowWindowDurationSeconds = 7
            objMessage.ShowDialog(Me)
        End If

        If Not mManualIncludeSubDirectories Then
            ' Flat mode: only files directly in the chosen folder are run, in the order GetFiles
            ' returns them.
            FileNames = Directory.GetFiles(mManualDirectoryToRun)
            For Each FileName In FileNames

                'If the cancel property is set to true then stop monitoring and do not run the file that was just caught.
                If mCanceled Then
                    ' Exiting here leaves already started workers running; only the files not yet
                    ' reached are dropped.
                    Exit Sub
                End If
                ' ToLower then EndsWith skips both Config.XML and myconfig.xml. OnCreated uses
                ' InStr anywhere in the name instead, so config.xml.bak is skipped by the watcher
                ' but run from here.
                If Not FileName.ToLower.EndsWith("config.xml") Then
                    CurrentclsWorker = New clsWorker

                    CurrentclsWorker.ManualScript = True
                    ' Each file's own parent folder becomes its script root, so in the recursive
                    ' walk files in subfolders get the subfolder as their root.
                    CurrentclsWorker.ScriptsRootDirectory = Directory.GetParent(FileName).ToString
                    CurrentclsWorker.FileName = FileName
                    CurrentclsWorker.DeleteSourceFile = mManualDeleteSourceFile
                    CurrentclsWorker.ConfigFile = mManualConfigFile
                    ' Every file in the run shares one output folder, whatever subfolder it came
                    ' from.
                    CurrentclsWorker.OutputDirectory = OutputDirectory & OutputSubDirectory
                    CurrentclsWorker.ErrorLogPrintCommand = ErrorLogPrintCommand
                    CurrentclsWorker.ProcessLogPrintCommand = ProcessLogPrintCommand
                    CurrentclsWorker.BatchSeperator = BatchSeperator
                    CurrentclsWorker.CommandTimeOut = CommandTimeOut
                    CurrentclsWorker.TimeBatchExecution = TimeBatchExecution
                    CurrentclsWorker.ParentApplicationName = mParentApplicationName
                    CurrentclsWorker.Id = _clsWorkerId
                    _clsWorkerId += 1

                    CurrentclsWorker.Owner = Me
                    CurrentclsWorker.OnclsWorkerStart = New clsWorker.clsWorkerStart(AddressOf clsWorkerStart)
                    CurrentclsWorker.OnclsWorkerEnd = New clsWorker.clsWorkerEnd(AddressOf clsWorkerEnd)

                    _threadListLock.AcquireWriterLock(-1)
                    _pendingclsWorkerList.Add(CurrentclsWorker)
                    _threadListLock.ReleaseWriterLock()

                    'Execute the file.
                    CurrentclsWorker.Go()
                    CurrentclsWorker = Nothing
                End If
            Next
        Else
            ' The Collection works as a 1-based queue. Item 1 is processed, its subfolders are
            ' appended at the end, and item 1 is then removed. A root R with subfolders A and B,
            ' where A holds A1, is processed in the order R, A, B, A1.
            DirectoriesNeedingProcessing = New Collection
            DirectoriesNeedingProcessing.Add(mManualDirectoryToRun)

            'Create list and add directory
            'Do while items exist in the list
            'Get the top element in the list retrieve its directories and remove it.
            'Slow process but needed to keep the recursion limit in check (Before an exception is thrown).
            Do While DirectoriesNeedingProcessing.Count > 0


                'If the cancel property is set to true then stop monitoring and do not run the file that was just caught.
                If mCanceled Then
                    Exit Sub
                End If
                ' Collection indexes start at 1, so this is always the head of the queue.
                CurrentDirectory = DirectoriesNeedingProcessing.Item(1)
                FileNames = Directory.GetFiles(CurrentDirectory)

                For Each FileName In FileNames

                    'If the cancel property is set to true then stop monitoring and do not run the file that was just caught.
                    If mCanceled Then
                        Exit Sub
                    End If
                    If Not FileName.ToLower.EndsWith("config.xml") Then
                        CurrentclsWorker = New clsWorker

                        CurrentclsWorker.ManualScript = True
                        CurrentclsWorker.ScriptsRootDirectory = Directory.GetParent(FileName).ToString
                        CurrentclsWorker.FileName = FileName
                        CurrentclsWorker.DeleteSourceFile = mManualDeleteSourceFile
                        CurrentclsWorker.ConfigFile = mManualConfigFile
                        CurrentclsWorker.OutputDirectory = OutputDirectory & OutputSubDirectory
                        CurrentclsWorker.ErrorLogPrintCommand = ErrorLogPrintCommand
                        CurrentclsWorker.ProcessLogPrintCommand = ProcessLogPrintCommand
                        CurrentclsWorker.BatchSeperator = BatchSeperator
                        CurrentclsWorker.CommandTimeOut = CommandTimeOut
                        CurrentclsWorker.TimeBatchExecution = TimeBatchExecution
                        CurrentclsWorker.ParentApplicationName = mParentApplicationName
                        CurrentclsWorker.Id = _clsWorkerId
                        _clsWorkerId += 1

                        CurrentclsWorker.Owner = Me
                        CurrentclsWorker.OnclsWorkerStart = New clsWorker.clsWorkerStart(AddressOf clsWorkerStart)
                        CurrentclsWorker.OnclsWorkerEnd = New clsWorker.clsWorkerEnd(AddressOf clsWorkerEnd)

                        _threadListLock.AcquireWriterLock(-1)
                        _pendingclsWorkerList.Add(CurrentclsWorker)
                        _threadListLock.ReleaseWriterLock()

                        'Execute the file.
                        CurrentclsWorker.Go()
                        CurrentclsWorker = Nothing

                    End If

                Next
                ' Subfolders are listed only after all files of the current folder have been
                ' started.
                DirectoryNames = Directory.GetDirectories(CurrentDirectory)

                ' The loop variable reuses CurrentDirectory. That is harmless because the head is
                ' removed below by position, not by name.
                For Each CurrentDirectory In DirectoryNames
                    DirectoriesNeedingProcessing.Add(CurrentDirectory)
                Next
                ' Removing the head last keeps the folder just processed out of the queue while
                ' its children wait behind the remaining siblings.
                DirectoriesNeedingProcessing.Remove(1)
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Adds a time-stamped line to the status list, to today's process log file, or to both. Each
    ''' day gets a new file whose name is the month, day and year without zero padding, joined by
    ''' dashes.
    ''' </summary>
    Public Sub AddToLog(ByVal TextToWrite As String, ByVal ToScreen As Boolean, ByVal ToFile As Boolean)
        Dim sw As StreamWriter
        ' Workers call this from pool threads. Mono's controls do not pass such calls to the
        ' window's thread and hang when the list scrolls, so the screen part is sent there.
        If ToScreen And Me.InvokeRequired Then
            ' The posted call has ToFile set to False, so the file part is done once, by the
            ' calling thread, which carries on below.
            Me.BeginInvoke(New Action(Of String, Boolean, Boolean)(AddressOf AddToLog), TextToWrite, True, False)
            ToScreen = False
        End If
        If ToScreen Then
            _statusLock.AcquireWriterLock(-1)
            Me.lstStatus.Items.Add(DateAndTime.Now.ToString & ": " & TextToWrite)
            ' Selecting the last item scrolls the list so the newest entry stays visible.
            Me.lstStatus.SelectedIndex = Me.lstStatus.Items.Count - 1
            _statusLock.ReleaseWriterLock()
        End If

        ' The file is written only when process logging is on in the settings and the caller asks
        ' for it. When logging is off, Load puts the No logging marker in the path, but this
        ' branch is never reached.
        If ProcessLog And ToFile Then
            _ProcessLogLock.AcquireWriterLock(-1)
            ' The file is closed and the lock released even when a write fails, so later calls
            ' from other threads do not wait forever.
            Try
                ' The log folder is created on first use, so a configured path that does not exist
                ' yet still works.
                If Not Directory.Exists(ProcessLogDirectory) Then
                    Directory.CreateDirectory(ProcessLogDirectory)
                End If

                ' AppendText creates the day's file when it does not exist, so the first line of
                ' each day starts a new file.
                sw = File.AppendText(ProcessLogDirectory & "\" & DateTime.Now.Month & "-" & DateTime.Now.Day & "-" & DateTime.Now.Year & " Application Process Log.txt")
                ' Each line has the form time, a bar, then the text, so entries can be split on
                ' the bar.
                sw.WriteLine("{0} | {1}", Now.ToString, TextToWrite)
                sw.Flush()
                sw.Close()
                ' Clearing sw after the close stops the Finally block from closing the writer a
                ' second time.
                sw = Nothing
            Finally
                If Not sw Is Nothing Then sw.Close()
                _ProcessLogLock.ReleaseWriterLock()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as AddToLog, but for errors: the screen part goes into rtfErrors, and the file
    ''' is the day's Application Error Log.txt under ErrorLogDirectory.
    ''' </summary>
    Public Sub AddToErrorLog(ByVal TextToWrite As String, ByVal ToScreen As Boolean, ByVal ToFile As Boolean)
        Dim sw As StreamWriter
        ' As in AddToLog, the screen part goes to the window's thread.
        If ToScreen And Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String, Boolean, Boolean)(AddressOf AddToErrorLog), TextToWrite, True, False)
            ToScreen = False
        End If
        If ToScreen Then
            _ErrorLock.AcquireWriterLock(-1)
            ' The new text is put before the old with a CR LF, so the newest error is always at
            ' the top of the box.
            Me.rtfErrors.Text = TextToWrite & Chr(13) & Chr(10) & Me.rtfErrors.Text
            _ErrorLock.ReleaseWriterLock()
        End If
        If ErrorLog And ToFile Then
            _ErrorLogLock.AcquireWriterLock(-1)
            ' As in AddToLog, a failed write still closes the file and releases the lock.
            Try
                If Not Directory.Exists(ErrorLogDirectory) Then
                    Directory.CreateDirectory(ErrorLogDirectory)
                End If

                sw = File.AppendText(ErrorLogDirectory & "\" & DateTime.Now.Month & "-" & DateTime.Now.Day & "-" & DateTime.Now.Year & " Application Error Log.txt")
                sw.WriteLine("{0} | {1}", Now.ToString, TextToWrite)
                sw.Flush()
                sw.Close()
                ' Cleared for the same reason as in AddToLog: Finally then closes the writer only
                ' when a write failed.
                sw = Nothing
            Finally
                If Not sw Is Nothing Then sw.Close()
                _ErrorLogLock.ReleaseWriterLock()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the tray icon restores the window maximized, while the tray menu's Restore
    ''' returns it to normal size.
    ''' </summary>
    Private Sub NotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon.DoubleClick
        Me.ShowInTaskbar = True
        Me.NotifyIcon.Visible = False
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub mnuNotifyIconExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNotifyIconExit.Click
        Me.Close()
    End Sub

    Private Sub mnuNotifyIconRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNotifyIconRestore.Click
        Me.ShowInTaskbar = True
        Me.NotifyIcon.Visible = False
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub mnuFileClearCompletedCounter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileClearCompletedCounter.Click
        ' Only the complete list is emptied, and only its label is refreshed; pending and active
        ' counts are untouched.
        _threadListLock.AcquireWriterLock(-1)
        _completeclsWorkerList.Clear()
        Me.lblCompleteThreads.Text = _completeclsWorkerList.Count
        _threadListLock.ReleaseWriterLock()
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileClearErrorLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileClearErrorLog.Click
        ' Clears only the on-screen errors; the log files on disk stay as they are.
        Me.rtfErrors.Text = ""
    End Sub

    Private Sub mnuFileClearFileLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileClearFileLog.Click
        Me.lstStatus.Items.Clear()
    End Sub

    Private Sub mnuScriptsMonitoring_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScriptsMonitoring.Click
        ' The path is re-read from Settings.XML on every click, not taken from the watcher. If it
        ' is missing, monitoring is forced off.
        If Directory.Exists(XMLConfig.GetLeafValue(Application.StartupPath & "\Settings.XML", "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", "NotFound")) Then
            ' Stopping asks for confirmation, starting does not. In both cases EnableRaisingEvents
            ' follows the menu check mark, so the two stay in step.
            If mnuScriptsMonitoring.Checked Then
                If MsgBox("Are you sure that you want to stop monitoring for new files to execute?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Stop monitoring?") = MsgBoxResult.Yes Then
                    mnuScriptsMonitoring.Checked = Not mnuScriptsMonitoring.Checked
                    MyFileWatcher.EnableRaisingEvents = mnuScriptsMonitoring.Checked
                End If
            Else
                mnuScriptsMonitoring.Checked = Not mnuScriptsMonitoring.Checked
                MyFileWatcher.EnableRaisingEvents = mnuScriptsMonitoring.Checked
            End If
        Else
            mnuScriptsMonitoring.Checked = False
            MyFileWatcher.EnableRaisingEvents = False
            MsgBox("Unable to monitor for new scripts until specified monitoring path exists.", MsgBoxStyle.Critical, "Path does not exist.")
        End If
    End Sub

    Private Sub mnuScriptsLocateOthersWindowsDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScriptsLocateOthersWindowsDirectory.Click
        ' The parent menu stays disabled while the dialog is open and while ExecuteDirectory
        ' starts its workers on this thread, which stops a second manual run from starting
        ' meanwhile.
        Me.mnuScriptsLocateOthers.Enabled = False
        Dim ObjManualDirectory As New frmRunManualDirectory
        ObjManualDirectory.CallingForm = Me
        If ObjManualDirectory.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ExecuteDirectory("\Local Directory")
        End If
        ObjManualDirectory = Nothing
        Me.mnuScriptsLocateOthers.Enabled = True
    End Sub

    Private Sub mnuScriptsLocateOthersWindowsSingleFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScriptsLocateOthersWindowsSingleFile.Click
        Me.mnuScriptsLocateOthers.Enabled = False
        Dim objManualFile As New frmRunManualFile
        objManualFile.CallingForm = Me
        If objManualFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Like with a trailing * matches any characters, backslashes included. With
            ' ScriptDirectory C:\Scripts, both C:\Scripts\a.sql and C:\Scripts\sub\a.sql are
            ' refused, but only while the watcher is raising events.
            If mManualFileToRun Like ScriptDirectory & "\*" And MyFileWatcher.EnableRaisingEvents Then
                MsgBox("The file that you want to execute can not be in the same directory as the the directory being monitored, while the directory is being monitored.", MsgBoxStyle.Information, "Can not execute selected file.")
            Else
                ExecuteFile("\Local File")
            End If
        End If
        objManualFile = Nothing
        Me.mnuScriptsLocateOthers.Enabled = True
    End Sub

    Private Sub mnuScriptsLocateOthersSourceSafeLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScriptsLocateOthersSourceSafeLogin.Click
        Dim objManualLogin As New frmSSLogin
        objManualLogin.CallingForm = Me
        If objManualLogin.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Try
                ' Each login builds a new database object. If Open throws, the message is shown
                ' while the menus and mSSLoggedIn keep their earlier state.
                Me.mobjSSDatabase = New SourceSafeTypeLib.VSSDatabase
                Me.mobjSSDatabase.Open(mSSDatabase, mSSUsername, mSSPassword)
                Me.mnuScriptsLocateOthersSourceSafeDirectory.Enabled = True
                Me.mnuScriptsLocateOthersSourceSafeSingleFile.Enabled = True
                mSSLoggedIn = True
            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Exclamation, "Invalid login.")
            End Try
        End If

        objManualLogin = Nothing
    End Sub

    Private Sub mnuScriptsLocateOthersSourceSafeDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScriptsLocateOthersSourceSafeDirectory.Click
        ' The local VSS folder is deleted before each retrieval, because ExecuteDirectory runs
        ' every file under it and copies left from an earlier run would run again.
        If Directory.Exists(Application.StartupPath & "\VSS") Then
            Directory.Delete(Application.StartupPath & "\VSS", True)
        End If
        Me.mnuScriptsLocateOthers.Enabled = False
        Dim ObjManualSSProject As New frmManualSSDirectory
        Dim objSSProjectRetreval As New frmManualSSProjectRetreval
        Dim CurrentProjectString As String
        Dim SSItem As SourceSafeTypeLib.IVSSItem

        ObjManualSSProject.CallingForm = Me
        If ObjManualSSProject.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            CurrentProjectString = Me.mManualDirectoryToRun
            ' The item is looked up with the project path the dialog chose, before that field is
            ' replaced by the local folder. Reversing these two steps would look up a local path
            ' in SourceSafe.
            SSItem = Me.mobjSSDatabase.VSSItem(mManualDirectoryToRun, False)
            ' From here on ExecuteDirectory walks this local folder, not the SourceSafe project.
            Me.mManualDirectoryToRun = Path.Combine(Application.StartupPath, "VSS")

            Try
                objSSProjectRetreval.SSDatabase = Me.mobjSSDatabase
                ' CStr turns the Boolean into the text True or False for the retrieval form.
                objSSProjectRetreval.IncludeSubDirectories = CStr(mManualIncludeSubDirectories)
                objSSProjectRetreval.SSProject = CurrentProjectString
                ' What ExecuteDirectory then runs is whatever lies under StartupPath\VSS once this
                ' dialog returns OK; Cancel skips both the labelling and the run.
                If objSSProjectRetreval.ShowDialog(Me) = DialogResult.OK Then
                    ' The label is applied only when a name was entered. A labelling failure is
                    ' reported and the run still goes ahead.
                    If mManualSSLabelName <> "" Then
                        Try
                            SSItem.Label(mManualSSLabelName, mManualSSLabelComment)
                        Catch exc As Exception
                            MsgBox("An error was encountered while trying to label the selected project: " & mManualDirectoryToRun & vbCrLf & "Processing will continue.")
                        End Try
                    End If

                    'So that it can be processed out of source safe.
                    Me.mManualDeleteSourceFile = True
                    ExecuteDirectory("\SS Project")
                End If
            Catch exc As Exception
                ' Any other failure during retrieval or running is shown with the exception's
                ' source as the title.
                MsgBox(exc.Message, MsgBoxStyle.Critical, exc.Source)
            End Try

            objSSProjectRetreval = Nothing

        End If

        ObjManualSSProject = Nothing
        Me.mnuScriptsLocateOthers.Enabled = True
    End Sub

    Private Sub mnuScriptsLocateOthersSourceSafeSingleFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScriptsLocateOthersSourceSafeSingleFile.Click
        Dim CurrentFile As String
        Dim Flags As Long
        Dim SSItem As SourceSafeTypeLib.IVSSItem

        If Directory.Exists(Application.StartupPath & "\VSS") Then
            Directory.Delete(Application.StartupPath & "\VSS", True)
        End If
        Me.mnuScriptsLocateOthers.Enabled = False
        Dim objManualSSFile As New frmManualSSFile

        objManualSSFile.CallingForm = Me
        If objManualSSFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Flags = 16512
            ' The SourceSafe path is built by plain concatenation, so the directory value from the
            ' dialog must already end with a separator; a directory X/ and file a.sql give
            ' X/a.sql.
            CurrentFile = mManualDirectoryToRun & mManualFileToRun
            SSItem = Me.mobjSSDatabase.VSSItem(CurrentFile, False)
            ' The three-part Combine puts the local copy at StartupPath\VSS\ followed by the file
            ' name, and this path replaces mManualFileToRun for the run.
            mManualFileToRun = Path.Combine(Application.StartupPath, "VSS", mManualFileToRun)

            If mManualSSLabelName <> "" Then
                Try
                    SSItem.Label(mManualSSLabelName, mManualSSLabelComment)
                Catch exc As Exception
                    MsgBox("An error was encountered while trying to label the selected project: " & mManualFileToRun & vbCrLf & "Processing will continue.")
                End Try
            End If

            ' Get writes the item to the local path computed above; Flags is passed through as an
            ' Integer.
            SSItem.Get(mManualFileToRun, CInt(Flags))

            ' Setting Normal clears attributes such as read-only on the retrieved copy, before it
            ' is given to a worker that is told to delete its source.
            System.IO.File.SetAttributes(mManualFileToRun, System.IO.FileAttributes.Normal)

            'So that it can be processed out of source safe.
            Me.mManualDeleteSourceFile = True

            ExecuteFile("\SS File")

        End If
        Me.mnuScriptsLocateOthers.Enabled = True
    End Sub

    Private Sub mnuLogsViewErrorLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogsViewErrorLog.Click
        Dim frmErrorLog As frmViewLog

        ' The three log viewers share one OpenFileDialog, so each sets its own starting folder and
        ' filter before showing it. The viewer opens modeless, so several logs can be open at
        ' once.
        Me.OpenFileDialog.InitialDirectory = ErrorLogDirectory
        Me.OpenFileDialog.Filter = "Text files (*.txt)|*.txt"

        If Me.OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            frmErrorLog = New frmViewLog
            frmErrorLog.FileNameToPrint = Me.OpenFileDialog.FileName
            frmErrorLog.rtfLogContents.LoadFile(Me.OpenFileDialog.FileName, RichTextBoxStreamType.PlainText)
            frmErrorLog.Text = "View Log: " & Me.OpenFileDialog.FileName
            frmErrorLog.Show()
            frmErrorLog = Nothing
        End If
    End Sub

    Private Sub mnuLogsViewProcessLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogsViewProcessLog.Click
        Dim frmProcessLog As frmViewLog

        Me.OpenFileDialog.InitialDirectory = ProcessLogDirectory
        Me.OpenFileDialog.Filter = "Text files (*.txt)|*.txt"

        If Me.OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            frmProcessLog = New frmViewLog
            frmProcessLog.FileNameToPrint = Me.OpenFileDialog.FileName
            frmProcessLog.rtfLogContents.LoadFile(Me.OpenFileDialog.FileName, RichTextBoxStreamType.PlainText)
            frmProcessLog.Text = "View Log: " & Me.OpenFileDialog.FileName
            frmProcessLog.Show()
            frmProcessLog = Nothing
        End If

    End Sub

    Private Sub mnuLogsViewOutputFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogsViewOutputFile.Click
        Dim frmOutputLog As frmViewLog

        ' Starts in the base output folder; manual runs write to subfolders beneath it.
        Me.OpenFileDialog.InitialDirectory = Me.OutputDirectory
        Me.OpenFileDialog.Filter = "Text files (*.txt)|*.txt"

        If Me.OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            frmOutputLog = New frmViewLog
            frmOutputLog.FileNameToPrint = Me.OpenFileDialog.FileName
            frmOutputLog.rtfLogContents.LoadFile(Me.OpenFileDialog.FileName, RichTextBoxStreamType.PlainText)
            frmOutputLog.Text = "View Log: " & Me.OpenFileDialog.FileName
            frmOutputLog.Show()
            frmOutputLog = Nothing
        End If
    End Sub


    Private Sub mnuToolsMonitoringConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsMonitoringConfigFile.Click
        Dim frmMonitoringConfigFile As frmMonitoringConfigFile

        frmMonitoringConfigFile = New frmMonitoringConfigFile
        ' The config file editor is modal, so this handler returns only after it closes.
        frmMonitoringConfigFile.ShowDialog(Me)
        frmMonitoringConfigFile = Nothing
    End Sub


    Private Sub mnuToolsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsOptions.Click
        Dim frmOptions As frmOptions
        Dim strXMLFile As String
        frmOptions = New frmOptions
        If frmOptions.ShowDialog(Me) = DialogResult.OK Then
            strXMLFile = Application.StartupPath & "\Settings.XML"
            ' Settings are read again only when the options dialog returns OK. The watcher's path
            ' and subfolder flag are updated at once, so a change of monitored folder takes effect
            ' without a restart.
            ScriptDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", "NotFound")
            Me.MyFileWatcher.Path = ScriptDirectory
            IncludeSubDirectories = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "INCLUDESUBDIRECTORIES", "NotFound"))
            Me.MyFileWatcher.IncludeSubdirectories = IncludeSubDirectories
            OutputDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "OUTPUTPATH", "NotFound")
            ErrorLog = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "ERRORLOGGING", "LOG", "NotFound"))
            ErrorLogDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "ERRORLOGGING", "PATH", "NotFound")
            ProcessLog = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "PROCESSLOGGING", "LOG", "NotFound"))
            ProcessLogDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "PROCESSLOGGING", "PATH", "NotFound")
            BatchSeperator = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "BATCHSEPERATOR", "NotFound")
            CommandTimeOut = CLng(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "COMMANDTIMEOUT", "NotFound"))
            TimeBatchExecution = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "TIMEBATCHEXECUTION", "NotFound"))
        End If
        frmOptions = Nothing

        ' This check runs whether or not the options dialog returned OK, and offers to create
        ' Config.xml in the monitored folder when it is missing.
        If Not File.Exists(ScriptDirectory & "\Config.xml") Then
            If MsgBox("No config file exists in the directory that is being monitored." & vbCrLf & "Do you want to create one now?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Missing config file.") = MsgBoxResult.Yes Then
                Dim frmMonitoringConfigFile As frmMonitoringConfigFile

                frmMonitoringConfigFile = New frmMonitoringConfigFile
                frmMonitoringConfigFile.ShowDialog(Me)
                frmMonitoringConfigFile = Nothing
            End If
        End If
    End Sub

    Private Sub mnuOtherToolsODBCAdministrator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOtherToolsODBCAdministrator.Click
        Try
            ' Shell starts the program by its file name, so it must be found on the search path. A
            ' failure is written to the console and reported in a message box.
            Shell("odbcad32.exe", AppWinStyle.NormalFocus)
        Catch ex As Exception
            'The program could not be started
            System.Console.WriteLine(ex.Message)
            MsgBox("Unable to launch the ODBC Data Source Administrator." & vbCrLf & "Please contact your system administrator for assistance.", MsgBoxStyle.Critical, "Unable to start program.")
        End Try
    End Sub

    Private Sub mnuToolsOtherQueryAnalyzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsOtherQueryAnalyzer.Click
        Try
            Shell("isqlw.exe", AppWinStyle.NormalFocus)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message)
            MsgBox("Unable to launch the Query Analyzer." & vbCrLf & "Please contact your system administrator for assistance.", MsgBoxStyle.Critical, "Unable to start program.")
        End Try
    End Sub

    Private Sub mnuToolsOtherProfiler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsOtherProfiler.Click
        Try
            Shell("profiler.exe", AppWinStyle.NormalFocus)
        Catch ex As Exception
            System.Console.WriteLine(ex.Message)
            MsgBox("Unable to launch the Profiler." & vbCrLf & "Please contact your system administrator for assistance.", MsgBoxStyle.Critical, "Unable to start program.")
        End Try
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        ' Both help items open the file named by the HelpProvider's HelpNamespace.
        Help.ShowHelp(Me, Me.HelpProvider.HelpNamespace)
    End Sub

    Private Sub mnuHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpIndex.Click
        Help.ShowHelpIndex(Me, Me.HelpProvider.HelpNamespace)
    End Sub


    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmAbout As frmAbout
        frmAbout = New frmAbout
        ' The About box is shown modally without an owner window.
        frmAbout.ShowDialog()
        frmAbout = Nothing
    End Sub


    ''' <summary>
    ''' The startup order matters: splash, single-instance check, performance counters, settings
    ''' read and validated, then the watcher. Any step that fails or is declined closes the form or
    ''' leaves Load early.
    ''' </summary>
    Private Sub frmScriptRunner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strXMLFile As String, UsedBy As String
        ' Mono raises Load again each time the handle is re-created, as a restore from the tray
        ' does. The work below is done the first time only.
        Static Loaded As Boolean
        If Loaded Then Exit Sub
        Loaded = True


        Dim Splash As New frmSplash
        Splash.ShowDialog(Me)
        ' The splash is modal, so nothing below runs until it closes.
        Splash = Nothing

        'Make sure that only one instance of the application is running at the same time.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            MsgBox("Only one instance of " & mParentApplicationName & " may be run at once.")
            Me.Close()
            Exit Sub
        End If

        ' SetupCategory must come first, because ResetPerformanceCounters opens counters in that
        ' category.
        SetupCategory()
        ResetPerformanceCounters()

        ' All three status pictures start with the first image of the ImageList.
        pcrPending.Image = ImageList.Images.Item(0)
        pcrActive.Image = ImageList.Images.Item(0)
        pcrComplete.Image = ImageList.Images.Item(0)

        strXMLFile = Application.StartupPath & "\Settings.XML"

        If Not File.Exists(strXMLFile) Then
            If MsgBox("Unable to open the config file." & vbCrLf & "Would you like to create one now?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Missing config file.") = MsgBoxResult.Yes Then
                Dim objOptions As New frmOptions
                ' Any result other than Cancel lets loading go on, and the settings are then read
                ' from the file below.
                If objOptions.ShowDialog(Me) = DialogResult.Cancel Then
                    MsgBox("Config file was not created." & vbCrLf & "Unable to proceed.", MsgBoxStyle.Critical, "No config file.")
                    ' The watcher is dropped before Close. The Closing handler's On Error Resume
                    ' Next carries it past the resulting failures.
                    Me.MyFileWatcher = Nothing
                    objOptions = Nothing
                    Me.Close()
                    Exit Sub
                End If
                objOptions = Nothing
            Else
                Me.MyFileWatcher = Nothing
                Try
                    Me.Close()
                Catch ex As Exception
                    'Do nothing
                End Try
                Exit Sub
            End If

        End If
        ScriptDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", "NotFound")
        IncludeSubDirectories = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "INCLUDESUBDIRECTORIES", "False"))
        OutputDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "OUTPUTPATH", "NotFound")
        ErrorLog = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "ERRORLOGGING", "LOG", "False"))
        ErrorLogDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "ERRORLOGGING", "PATH", "No logging")
        ' With logging off, the path is replaced by the marker, so the validation below ignores it
        ' and AddToErrorLog never reaches its file branch.
        If Not ErrorLog Then
            ErrorLogDirectory = "No logging"

        End If
        ErrorLogPrintCommand = False
        ProcessLog = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "PROCESSLOGGING", "LOG", "False"))
        ProcessLogDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "PROCESSLOGGING", "PATH", "No logging")
        If Not ProcessLog Then
            ProcessLogDirectory = "No logging"
        End If
        ProcessLogPrintCommand = False

        BatchSeperator = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "BATCHSEPERATOR", "NotFound")
        CommandTimeOut = CLng(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "COMMANDTIMEOUT", "-1"))
        TimeBatchExecution = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "TIMEBATCHEXECUTION", "False"))

        UsedBy = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "CONFIGFILEUSAGE", "USEDBY", "NotFound")

        ' Each default above acts as a missing marker. NotFound marks missing paths and separator,
        ' and -1 marks a missing timeout. Settings.XML must also be marked as used by APPLICATION.
        ' Any failure sends the user to the options dialog or closes the form.
        If (ScriptDirectory = "NotFound") Or (OutputDirectory = "NotFound") Or (ErrorLog And (ErrorLogDirectory = "No logging" Or ErrorLogDirectory = "")) Or (ProcessLog And (ProcessLogDirectory = "No logging" Or ProcessLogDirectory = "")) Or (UsedBy <> "APPLICATION") Or (BatchSeperator = "NotFound") _
        Or (CommandTimeOut.ToString = "-1") Then
            ' When the dialog returns OK, the values are read again but not validated a second
            ' time.
            If MsgBox("Unable to read necessary values from config file." & vbCrLf & "Would you like to edit the config file?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Missing settings.") = MsgBoxResult.Yes Then
                Dim objOptions As New frmOptions
                If objOptions.ShowDialog(Me) = DialogResult.Cancel Then
                    MsgBox("Config settings were not set." & vbCrLf & "Unable to proceed.", MsgBoxStyle.Critical, "Missing settings.")
                    objOptions = Nothing
                    ' Cancel leaves Load without closing the form and without starting the
                    ' watcher, so the window stays open with monitoring off.
                    Exit Sub
                End If
                ScriptDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", "NotFound")
                IncludeSubDirectories = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "INCLUDESUBDIRECTORIES", "NotFound"))
                OutputDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "MONITORINGSERVICE", "OUTPUTPATH", "NotFound")
                ErrorLog = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "ERRORLOGGING", "LOG", "NotFound"))
                ErrorLogDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "ERRORLOGGING", "PATH", "NotFound")
                ErrorLogPrintCommand = False
                ProcessLog = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "PROCESSLOGGING", "LOG", "NotFound"))
                ProcessLogDirectory = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "PROCESSLOGGING", "PATH", "NotFound")
                ProcessLogPrintCommand = False
                BatchSeperator = XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "BATCHSEPERATOR", "NotFound")
                CommandTimeOut = CLng(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "COMMANDTIMEOUT", "-1"))
                TimeBatchExecution = CBool(XMLConfig.GetLeafValue(strXMLFile, "PARAMETERS", "DATABASESETTINGS", "TIMEBATCHEXECUTION", "False"))

            Else
                ' Declining goes through the Exit menu handler, which closes the form.
                mnuFileExit_Click(sender, e)
                Exit Sub
            End If
        End If

        Try
            MyFileWatcher.IncludeSubdirectories = IncludeSubDirectories
            MyFileWatcher.Filter = "*.*"
            ' Several change kinds are enabled, but only Created is handled below.
            MyFileWatcher.NotifyFilter = System.IO.NotifyFilters.LastAccess Or System.IO.NotifyFilters.LastWrite Or System.IO.NotifyFilters.FileName Or System.IO.NotifyFilters.DirectoryName

            ' The Static Loaded guard above ensures this handler is added once, even when Load is
            ' raised again.
            AddHandler MyFileWatcher.Created, AddressOf OnCreated
            'The directory MUST exist, otherwise an exception will be thrown.
            MyFileWatcher.Path = ScriptDirectory
            ' The watcher is started and the menu checked only when setting Path did not throw; on
            ' failure the menu keeps its earlier state.
            MyFileWatcher.EnableRaisingEvents = True
            mnuScriptsMonitoring.Checked = True
        Catch e1 As Exception
            If MsgBox("Directory: " & ScriptDirectory & " does NOT exist." & vbCrLf & "Would you like to create it now?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Missing directory") = MsgBoxResult.Yes Then
                ' After the folder is created, the path is set but events stay off. Monitoring
                ' starts only when the user turns it on from the menu.
                Directory.CreateDirectory(ScriptDirectory)
                MyFileWatcher.Path = ScriptDirectory
            Else
                MsgBox("Unable to monitor for new scripts until specified monitoring path exists.", MsgBoxStyle.Critical, "Path does not exist.")
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Handles the watcher's Created event. Every event uses up one unit of the quota, even for
    ''' config files, new folders or files already gone, because the decrement comes before the
    ''' checks below.
    ''' </summary>
    Private Sub OnCreated(ByVal source As Object, ByVal e As FileSystemEventArgs)
        Dim CurrentclsWorker As clsWorker
        If mMaxDetectedFiles = 0 Then
            MyFileWatcher.EnableRaisingEvents = False

            Dim objMessage As New frmShowMessage
            objMessage.lblMessage.Text = "The maximum number of files have been detected for the trial version."
            objMessage.ShowWindowDurationSeconds = 7
            objMessage.ShowDialog(Me)

            mnuScriptsMonitoring.Checked = False
            mnuScriptsMonitoring.Enabled = False
            Exit Sub
        Else
            mMaxDetectedFiles -= 1
        End If

        ' InStr skips any name containing config.xml anywhere. File.Exists is False for folders
        ' and for files already removed, so those are ignored.
        If InStr(1, LCase(e.Name), "config.xml") = 0 And System.IO.File.Exists(e.FullPath) Then

            CurrentclsWorker = New clsWorker
            ' Watcher workers get no config file, never delete their source, use the monitored
            ' folder as script root and write straight into OutputDirectory.
            CurrentclsWorker.ManualScript = False
            CurrentclsWorker.ConfigFile = ""
            CurrentclsWorker.DeleteSourceFile = False
            CurrentclsWorker.ScriptsRootDirectory = ScriptDirectory
            CurrentclsWorker.FileName = e.FullPath
            CurrentclsWorker.OutputDirectory = OutputDirectory
            CurrentclsWorker.ErrorLogPrintCommand = ErrorLogPrintCommand
            CurrentclsWorker.ProcessLogPrintCommand = ProcessLogPrintCommand
            CurrentclsWorker.BatchSeperator = BatchSeperator
            CurrentclsWorker.CommandTimeOut = CommandTimeOut
            CurrentclsWorker.TimeBatchExecution = TimeBatchExecution
            CurrentclsWorker.Id = _clsWorkerId
            _clsWorkerId += 1

            CurrentclsWorker.Owner = Me
            CurrentclsWorker.OnclsWorkerStart = New clsWorker.clsWorkerStart(AddressOf clsWorkerStart)
            CurrentclsWorker.OnclsWorkerEnd = New clsWorker.clsWorkerEnd(AddressOf clsWorkerEnd)
            CurrentclsWorker.ParentApplicationName = mParentApplicationName

            ' Added as pending before Go for the same reason as in ExecuteFile.
            _threadListLock.AcquireWriterLock(-1)
            _pendingclsWorkerList.Add(CurrentclsWorker)
            _threadListLock.ReleaseWriterLock()

            'Execute the file.
            CurrentclsWorker.Go()
            CurrentclsWorker = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Called by a worker when it starts. Hashtable.Add throws when the key exists, as when a
    ''' thread is reused after an earlier worker ended, so the Catch overwrites the entry instead.
    ''' </summary>
    Public Sub clsWorkerStart(ByVal clsWorkerObject As clsWorker, ByVal clsWorkerThread As Thread)
        _threadListLock.AcquireWriterLock(-1)
        Try
            _threadList.Add(clsWorkerThread.GetHashCode(), clsWorkerObject.Id)
        Catch
            _threadList.Item(clsWorkerThread.GetHashCode()) = clsWorkerObject.Id
        End Try
        ' The worker moves from pending to active under the same writer lock, so a reader never
        ' sees it in both lists or in neither.
        _activeclsWorkerList.Add(clsWorkerObject)
        _pendingclsWorkerList.Remove(clsWorkerObject)
        UpdateThreadView()
        _threadListLock.ReleaseWriterLock()
    End Sub

    ''' <summary>
    ''' Called when a worker ends. The thread's entry is set to 0 rather than removed, which keeps
    ''' the key for clsWorkerStart's overwrite path when the thread is reused.
    ''' </summary>
    Public Sub clsWorkerEnd(ByVal clsWorkerObject As clsWorker, ByVal clsWorkerThread As Thread)
        _threadListLock.AcquireWriterLock(-1)
        _threadList.Item(clsWorkerThread.GetHashCode()) = 0
        _completeclsWorkerList.Add(clsWorkerObject)
        _activeclsWorkerList.Remove(clsWorkerObject)
        UpdateThreadView()
        _threadListLock.ReleaseWriterLock()
    End Sub

    Public Sub UpdateThreadView()
        ' Called from the worker callbacks while they hold the writer lock, and from the UI. As in
        ' AddToLog, a worker's call is sent to the window's thread, which reads the lists itself.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New MethodInvoker(AddressOf UpdateThreadView))
            Exit Sub
        End If
        ' The reader lock makes all three labels and the tray text come from one snapshot of the
        ' lists.
        _threadListLock.AcquireReaderLock(-1)
        Me.lblActiveThreads.Text = _activeclsWorkerList.Count.ToString
        Me.lblActiveThreads.Refresh()
        Me.lblPendingThreads.Text = _pendingclsWorkerList.Count.ToString
        Me.lblPendingThreads.Refresh()
        Me.lblCompleteThreads.Text = _completeclsWorkerList.Count.ToString
        Me.lblCompleteThreads.Refresh()

        ' The fixed text of the tray tip is 31 characters plus the digits, which stays within the
        ' NotifyIcon text length limit.
        Me.NotifyIcon.Text = "Pending: " & _pendingclsWorkerList.Count.ToString & Chr(13) & Chr(10) & "Active: " & _activeclsWorkerList.Count.ToString & Chr(13) & Chr(10) & "Complete: " & _completeclsWorkerList.Count.ToString
        _threadListLock.ReleaseReaderLock()
    End Sub


    Private Sub frmScriptRunner_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' On Error Resume Next lets shutdown go on past failures, such as MyFileWatcher already
        ' being Nothing after Load closed the form early.
        On Error Resume Next


        Dim frmMessage As frmShowMessage
        frmMessage = New frmShowMessage
        frmMessage.lblMessage.Text = "Shutting Down"
        frmMessage.Text = "Script Runner Shutting Down"

        ' Once CancelScripts has run, the form closes without a prompt and without waiting.
        If Not mCanceled Then
            If _pendingclsWorkerList.Count <> 0 Or _activeclsWorkerList.Count <> 0 Then
                If MsgBox("There are " & _pendingclsWorkerList.Count & " file(s) waiting to be processed and " & _activeclsWorkerList.Count & " active file(s) being processed." & vbCrLf & "Do you still wish to exit the program?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Exit program?") = MsgBoxResult.Yes Then

                    Me.Enabled = False

                    frmMessage.Show()
                    frmMessage.TopMost = True
                    frmMessage.lblMessage.Text = "Monitoring stopped."
                    ' Workers are told to cancel before the watcher is stopped and the database
                    ' reference dropped.
                    CancelScripts()


                    MyFileWatcher.EnableRaisingEvents = False
                    MyFileWatcher = Nothing
                    Me.mobjSSDatabase = Nothing

                    ' DoEvents keeps the window pumping, so posted screen updates still run while
                    ' workers drain the lists through clsWorkerEnd; the loop ends only when both
                    ' lists are empty.
                    Do While _pendingclsWorkerList.Count > 0 Or _activeclsWorkerList.Count > 0
                        frmMessage.lblMessage.Text = "Waiting for active and pending files to stop."
                        Application.DoEvents()
                    Loop
                    ResetPerformanceCounters()
                Else
                    ' Answering No cancels the close, and the form stays as it was.
                    e.Cancel = True
                End If
            Else
                ' With nothing pending or active, the form closes without a prompt after stopping
                ' the watcher and zeroing the counters.
                frmMessage.Show()
                frmMessage.TopMost = True
                frmMessage.lblMessage.Text = "Monitoring stopped"
                Me.mobjSSDatabase = Nothing
                MyFileWatcher.EnableRaisingEvents = False
                MyFileWatcher = Nothing
                ResetPerformanceCounters()
            End If
        End If
        ' The shutdown message window is closed on every path, including a cancelled close.
        frmMessage.Close()
        frmMessage = Nothing
    End Sub

    Private Sub mnuScriptsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CancelScripts()
    End Sub

    Private Sub pcrComplete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcrComplete.Click
        ' Each list view handler shows a message instead of the dialog when its list is empty, and
        ' otherwise hands that list to a modal status window.
        If _completeclsWorkerList.Count = 0 Then
            MsgBox("There are no files that have been processed.", MsgBoxStyle.Information, "No files processed.")
            Exit Sub
        End If
        Dim ObjStatusList As New frmListFileStatus
        ObjStatusList.FileStatusList = _completeclsWorkerList
        ObjStatusList.Text = "Completed files"
        ObjStatusList.ShowDialog(Me)
        ObjStatusList = Nothing
    End Sub

    Private Sub lblCompleteThreads_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCompleteThreads.Click
        If _completeclsWorkerList.Count = 0 Then
            MsgBox("There are no files that have been processed.", MsgBoxStyle.Information, "No files processed.")
            Exit Sub
        End If
        Dim ObjStatusList As New frmListFileStatus
        ObjStatusList.FileStatusList = _completeclsWorkerList
        ObjStatusList.Text = "Completed files"
        ObjStatusList.ShowDialog(Me)
        ObjStatusList = Nothing
    End Sub

    Private Sub pcrActive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcrActive.Click
        If _activeclsWorkerList.Count = 0 Then
            MsgBox("There are no files being processed.", MsgBoxStyle.Information, "No files being processed.")
            Exit Sub
        End If
        Dim ObjStatusList As New frmListFileStatus
        ObjStatusList.FileStatusList = _activeclsWorkerList
        ObjStatusList.Text = "Active files"
        ObjStatusList.ShowDialog(Me)
        ObjStatusList = Nothing
    End Sub

    Private Sub lblActiveThreads_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblActiveThreads.Click
        If _activeclsWorkerList.Count = 0 Then
            MsgBox("There are no files being processed.", MsgBoxStyle.Information, "No files being processed.")
            Exit Sub
        End If
        Dim ObjStatusList As New frmListFileStatus
        ObjStatusList.FileStatusList = _activeclsWorkerList
        ObjStatusList.Text = "Active files"
        ObjStatusList.ShowDialog(Me)
        ObjStatusList = Nothing
    End Sub

    Private Sub pcrPending_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcrPending.Click
        If _pendingclsWorkerList.Count = 0 Then
            MsgBox("There are no files are waiting to be processed.", MsgBoxStyle.Information, "No files waiting to be processed.")
            Exit Sub
        End If
        Dim ObjStatusList As New frmListFileStatus
        ObjStatusList.FileStatusList = _pendingclsWorkerList
        ObjStatusList.Text = "Pending files"
        ObjStatusList.ShowDialog(Me)
        ObjStatusList = Nothing
    End Sub

    Private Sub lblPendingThreads_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPendingThreads.Click
        If _pendingclsWorkerList.Count = 0 Then
            MsgBox("There are no files are waiting to be processed.", MsgBoxStyle.Information, "No files waiting to be processed.")
            Exit Sub
        End If
        Dim ObjStatusList As New frmListFileStatus
        ObjStatusList.FileStatusList = _pendingclsWorkerList
        ObjStatusList.Text = "Pending files"
        ObjStatusList.ShowDialog(Me)
        ObjStatusList = Nothing
    End Sub

    Private Function SetupCategory() As Boolean
        Dim DatabaseConnectionsCounter As CounterCreationData, ActiveFilesCounter As CounterCreationData
        ' Returns False and changes nothing when the category exists, so counters added here later
        ' appear only where the category is created fresh. It returns True after creating the
        ' category with its three item-count counters.
        If PerformanceCounterCategory.Exists(mParentApplicationName) Then
            Return False
        Else
            Dim Counters As New CounterCreationDataCollection
            Dim PendingFilesCounter As New CounterCreationData
            PendingFilesCounter.CounterType = PerformanceCounterType.NumberOfItems64
            PendingFilesCounter.CounterName = "Pending Files"
            PendingFilesCounter.CounterHelp = "This is the number of files that are waiting to be processed by the " & mParentApplicationName & " application."
            Counters.Add(PendingFilesCounter)

            ActiveFilesCounter = New CounterCreationData
            ActiveFilesCounter.CounterType = PerformanceCounterType.NumberOfItems64
            ActiveFilesCounter.CounterName = "Active Files"
            ActiveFilesCounter.CounterHelp = "This is the number of files that are currently being processed by the " & mParentApplicationName & " application."
            Counters.Add(ActiveFilesCounter)

            DatabaseConnectionsCounter = New CounterCreationData
            DatabaseConnectionsCounter.CounterType = PerformanceCounterType.NumberOfItems64
            DatabaseConnectionsCounter.CounterName = "Database Connections"
            DatabaseConnectionsCounter.CounterHelp = "This is the number of database connections that are open by the " & mParentApplicationName & " application."
            Counters.Add(DatabaseConnectionsCounter)

            PerformanceCounterCategory.Create(mParentApplicationName, "Used by the " & mParentApplicationName & " application and service.", Counters)
            Return True
        End If
    End Function

    Private Sub ResetPerformanceCounters()
        ' The counters are opened writable, since readOnly is False, and each one's RawValue is
        ' set to 0. Opening fails when SetupCategory has not created the category first.
        Dim ActiveCounter As New PerformanceCounter(mParentApplicationName, "Active Files", False)
        Dim PendingCounter As New PerformanceCounter(mParentApplicationName, "Pending Files", False)
        Dim ConnectionCounter As New PerformanceCounter(mParentApplicationName, "Database Connections", False)
        ActiveCounter.RawValue = 0
        PendingCounter.RawValue = 0
        ConnectionCounter.RawValue = 0

        ActiveCounter.Dispose()
        PendingCounter.Dispose()
        ConnectionCounter.Dispose()
    End Sub

    Private Sub CancelScripts()
        Dim objWorker As clsWorker

        ' The flag is set before any worker is told, so an ExecuteDirectory walk still in progress
        ' stops at its next check.
        mCanceled = True


        'This block of code will pass a cancel message to all pending files.
        _threadListLock.AcquireReaderLock(-1)
        For Each objWorker In _pendingclsWorkerList
            objWorker.Cancel()
        Next
        _threadListLock.ReleaseReaderLock()


        'Pass a cancel message to all active files.
        _threadListLock.AcquireReaderLock(-1)
        For Each objWorker In _activeclsWorkerList
            objWorker.Cancel()
        Next
        _threadListLock.ReleaseReaderLock()
        objWorker = Nothing
    End Sub


    Private Sub frmScriptRunner_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Minimizing hides the window from the taskbar and shows the tray icon; any other state
        ' reverses both.
        Select Case Me.WindowState
            Case Is = FormWindowState.Minimized
                Me.NotifyIcon.Visible = True
                Me.ShowInTaskbar = False
            Case Else
                Me.NotifyIcon.Visible = False
                Me.ShowInTaskbar = True
        End Select
    End Sub

End Class
