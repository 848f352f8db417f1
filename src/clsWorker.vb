''' <summary>
''' Runs one SQL script file against a database on a thread-pool thread and writes each result set
''' to its own text file. Go creates performance counters, marks the file pending and queues Start.
''' Start reads Config.xml, which is beside the script unless ConfigFile is set, and builds a
''' connection string from it. It then splits the script into batches, opens the connection and
''' executes the first batch. The ExecuteComplete handler writes that batch's results and sends the
''' next non-empty batch, so the batches run one after another through it. After the last batch the
''' handler may delete the source file.
''' </summary>
Public Class clsWorker

    ''' <summary>
    ''' WithEvents: assigning a new Connection hooks the ExecuteComplete, ConnectComplete and
    ''' Disconnect handlers below to it.
    ''' </summary>
    Dim WithEvents AsynchConnection As ADODB.Connection

    ''' <summary>
    ''' Reset just before each Execute, so the handler measures one batch.
    ''' </summary>
    Dim AsynchStartTime As Date
    ''' <summary>
    ''' Number of the batch last sent, counting from 1. It appears in output file names.
    ''' </summary>
    Dim AsynchBatchCounter As Integer
    Dim AsynchResultsetCounter As Integer
    Dim arrFileText() As String
    Dim Connstring As String
    ''' <summary>
    ''' Index into arrFileText of the batch last sent. It starts at 0, and only the handler advances
    ''' it.
    ''' </summary>
    Dim arrCounter As Integer


    Private mId As Integer
    Private mScriptsRootDirectory As String
    Private mFileName As String
    Private mConfigFile As String
    Private mOutputDirectory As String
    Private mOutputFile As String
    Private mErrorLogPrintCommand As Boolean
    Private mProcessLogPrintCommand As Boolean
    Private mBatchSeperator As String
    Private mCommandTimeOut As Long
    ''' <summary>
    ''' Running totals across the script, exposed as Resultsets and Batches.
    ''' </summary>
    Private mResultsets As Integer
    Private mBatches As Integer
    Private mTimeBatchExecution As Boolean

    Private mScriptStartTime As Date
    Private mScriptDuration As TimeSpan

    Private mErrorEncountered As Boolean
    Private mFileText As String
    ''' <summary>
    ''' The handler can turn this off when an output file fails to write.
    ''' </summary>
    Private mDeleteSourceFile As Boolean

    Private mManualScript As Boolean
    ''' <summary>
    ''' Used both as the performance counter category and as the App value in connection strings.
    ''' </summary>
    Private mParentApplicationName As String

    Private mOwner As Object

    Public Delegate Sub clsWorkerStart(ByVal clsWorkerObject As clsWorker, ByVal clsWorkerThread As System.Threading.Thread)
    Public Delegate Sub clsWorkerEnd(ByVal clsWorkerObject As clsWorker, ByVal clsWorkerThread As System.Threading.Thread)
    Public OnclsWorkerStart As clsWorkerStart
    Public OnclsWorkerEnd As clsWorkerEnd

    Private _iscanceled As Boolean

    Private PendingCounter As System.Diagnostics.PerformanceCounter
    Private ActiveCounter As System.Diagnostics.PerformanceCounter
    Private DBConnCounter As System.Diagnostics.PerformanceCounter

    ''' <summary>
    ''' Opens three writable counters in the category named by ParentApplicationName. Go uses them
    ''' at once, so that category and these counter names must already exist.
    ''' </summary>
    Private Sub CreateCounters()
        ActiveCounter = New System.Diagnostics.PerformanceCounter(mParentApplicationName, "Active Files", False)
        PendingCounter = New System.Diagnostics.PerformanceCounter(mParentApplicationName, "Pending Files", False)
        DBConnCounter = New System.Diagnostics.PerformanceCounter(mParentApplicationName, "Database Connections", False)
    End Sub
    ''' <summary>
    ''' Each file moves from Pending (here) to Active (when Start begins), and leaves Active at
    ''' either exit of Start.
    ''' </summary>
    Public Sub Go()
        CreateCounters()
        PendingCounter.Increment()
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf Start)
    End Sub
    Public Sub Start(ByVal state As Object)
        Dim strLocalErrorResult As String
        Dim FullConfigFileName As String
        Dim StrServer As String
        Dim StrDB As String
        Dim StrFilename As String
        Dim DBType As String
        Dim StrUserName As String
        Dim StrPasswd As String
        Dim TrustedConnection As Boolean
        Dim TempSQL As String
        Dim DSN As String

        ' Both exits subtract this to produce ScriptDuration.
        mScriptStartTime = Now()

        PendingCounter.Decrement()
        ActiveCounter.Increment()

        If mManualScript Then
            AddToLog("Started: (Manual) " & mFileName, True, True)
        Else
            AddToLog("Started: " & mFileName, True, True)
        End If

        If OnclsWorkerStart Is Nothing = False Then
            OnclsWorkerStart(Me, System.Threading.Thread.CurrentThread)
        End If

        ' A cancel before this point skips all work and goes straight to the Canceled label.
        If Not _iscanceled Then
            If mConfigFile.Trim = "" Then
                ' Example: "C:\Scripts\A\x.sql" gives parent "C:\Scripts\A" and so
                ' "C:\Scripts\A\Config.xml". A script at a drive root gives "C:\", which already
                ' ends in "\", hence the check.
                FullConfigFileName = System.IO.Directory.GetParent(mFileName).ToString
                If FullConfigFileName.EndsWith("\") Then
                    FullConfigFileName = FullConfigFileName & "Config.xml"
                Else
                    FullConfigFileName = FullConfigFileName & "\Config.xml"
                End If
            Else
                FullConfigFileName = mConfigFile
            End If


            ' Example: FileName "C:\Scripts\A\x.sql", ScriptsRootDirectory "C:\Scripts" and
            ' OutputDirectory "D:\Out" give OutputFile "D:\Out\A\x.sql". OutputDirectory then
            ' becomes "D:\Out\A", the folder the handler creates if needed.
            mOutputFile = Replace(mFileName, mScriptsRootDirectory, mOutputDirectory)
            mOutputDirectory = System.IO.Directory.GetParent(mOutputFile).ToString

            ' A missing config is logged, then the run goes through Completed, so the end callback
            ' still runs.
            If System.IO.File.Exists(FullConfigFileName) = False Then
                AddToErrorLog("Specified config file: " & FullConfigFileName & " was not found.", True, True)
            Else
                If Not _iscanceled Then

                    'Build connection String
                    DSN = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "DSN", "")
                    If DSN = "" Then

                        DBType = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "DATABASETYPE", "")

                        Select Case DBType
                            Case "SQLSERVER"
                                StrServer = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "SERVER", "")
                                StrDB = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "DATABASE", "")
                                StrUserName = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", "")
                                StrPasswd = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", "")
                                ' A config without TRUSTEDCONNECTION logs on with the user name
                                ' and password. A value must be one CBool accepts, such as True or
                                ' False.
                                TrustedConnection = CBool(XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "TRUSTEDCONNECTION", "False"))
                                If Not TrustedConnection Then
                                    Connstring = "Provider=SQLOLEDB;DATA SOURCE=" & StrServer & ";INITIAL CATALOG=" & StrDB & _
                                                 ";User Id=" & StrUserName & ";PASSWORD=" & StrPasswd & ";"
                                Else
                                    Connstring = "Provider=SQLOLEDB;DATA SOURCE=" & StrServer & ";INITIAL CATALOG=" & StrDB & _
                                                 ";Trusted_Connection=yes"
                                End If
                                ' Only SQL Server and DSN connections carry the App value.
                                Connstring &= ";App=" & mParentApplicationName
                            Case "MSACCESS"
                                StrFilename = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "FILENAME", "")
                                StrUserName = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", "")
                                StrPasswd = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", "")
                                ' The Jet database file is checked before connecting. A missing
                                ' file is logged and the run ends at Completed.
                                If Not System.IO.File.Exists(StrFilename) Then
                                    AddToErrorLog("Unable to find database: " & StrFilename & ". Unable to process file.", True, True)
                                    GoTo Completed
                                Else
                                    Connstring = "Provider=Microsoft.Jet.OLEDB.4.0" & ";Data Source=" & StrFilename & _
                                        ";User Id=" & StrUserName & ";Password=" & StrPasswd & ";"
                                End If

                            Case Else
                                AddToErrorLog("Unknown database type. Unable to process file.", True, True)
                                GoTo Completed
                        End Select
                    Else
                        StrUserName = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "USERNAME", "")
                        StrPasswd = XMLConfig.GetLeafValue(FullConfigFileName, "CONNSTRING", "PROPERTIES", "PASSWORD", "")
                        Connstring = "DSN=" & DSN & _
                            ";User Id=" & StrUserName & ";Password=" & StrPasswd & ";"
                        Connstring &= ";App=" & mParentApplicationName
                    End If

                    Dim SR As System.IO.StreamReader
                    SR = New System.IO.StreamReader(mFileName)

                    mFileText = SR.ReadToEnd
                    ' The separator must be alone on its own line between line breaks, and it
                    ' matches case-insensitively. For example, "SELECT 1", a line "go", then
                    ' "SELECT 2" split into two batches. A separator at the very start or end of
                    ' the file is not split off. A trailing separator line leaves an empty last
                    ' element, which the handler skips.
                    arrFileText = Split(mFileText, vbNewLine & mBatchSeperator & vbNewLine, , CompareMethod.Text)
                    SR.Close()
                    SR = Nothing

                    AsynchConnection = New ADODB.Connection

                    If Not _iscanceled Then
                        Try
                            ' Records the step in progress, so the Catch message says whether
                            ' connecting or executing failed.
                            strLocalErrorResult = "Unable to connect to database."
                            AsynchConnection.CommandTimeout = mCommandTimeOut
                            AsynchConnection.Open(Connstring)

                            strLocalErrorResult = "Error executing command."
                            ' Only the first batch is sent from Start; the rest are sent by the
                            ' ExecuteComplete handler.
                            TempSQL = arrFileText(arrCounter).Trim
                            AsynchBatchCounter += 1
                            mBatches += 1
                            AsynchStartTime = Now
                            AsynchConnection.Execute(TempSQL)
                            ' Closing raises Disconnect, which lowers the connection counter.
                            AsynchConnection.Close()

                            AsynchConnection = Nothing

                            If mProcessLogPrintCommand Then
                            End If

                        Catch ex As Exception
                            ' On failure an open connection is closed, then dropped, and
                            ' ErrorEncountered is set. The run then falls through to Completed.
                            If AsynchConnection.State = 1 Then AsynchConnection.Close()
                            AsynchConnection = Nothing
                            AddToErrorLog(strLocalErrorResult & vbNewLine & vbTab & vbTab & ex.Message(), True, True)
                            mErrorEncountered = True
                            If mErrorLogPrintCommand Then
                            End If
                        End Try
                    Else
                        GoTo Canceled
                    End If
                Else
                    GoTo Canceled
                End If
            End If
' Reached after success, after a connect or execute failure, and after a config problem. All are
' logged as Completed, so ErrorEncountered is what tells them apart.
Completed:
            If mManualScript Then
                AddToLog("Completed: (Manual) " & mFileName, True, True)
            Else
                AddToLog("Completed: " & mFileName, True, True)
            End If

            mScriptDuration = Now().Subtract(mScriptStartTime)

            ActiveCounter.Decrement()

            If OnclsWorkerEnd Is Nothing = False Then
                OnclsWorkerEnd(Me, System.Threading.Thread.CurrentThread)
            End If
            ' Keeps a completed run from falling into the Canceled block below.
            Exit Sub
        End If
' Reached only if Cancel was called before the connection was created. Later cancels have no
' effect on the run.
Canceled:
        AsynchConnection = Nothing
        If mManualScript Then
            AddToLog("Canceled: (Manual) " & mFileName, True, True)
        Else
            AddToLog("Canceled: " & mFileName, True, True)
        End If
        mScriptDuration = Now().Subtract(mScriptStartTime)
        ActiveCounter.Decrement()
        If OnclsWorkerEnd Is Nothing = False Then
            OnclsWorkerEnd(Me, System.Threading.Thread.CurrentThread)
        End If
    End Sub

    ''' <summary>
    ''' Late-bound call on Owner, made from the worker thread. Owner must provide an AddToLog method
    ''' with these three arguments.
    ''' </summary>
    Public Sub AddToLog(ByVal buf As String, ByVal ToScreen As Boolean, ByVal ToFile As Boolean)
        mOwner.AddToLog(buf, ToScreen, ToFile)
    End Sub

    Public Sub AddToErrorLog(ByVal buf As String, ByVal ToScreen As Boolean, ByVal ToFile As Boolean)
        ' Prefixes every error with the script file name before passing it to Owner.
        mOwner.AddToErrorLog("Unable to process: " & mFileName & ": " & buf, ToScreen, ToFile)
    End Sub
    ''' <summary>
    ''' Only sets the flag, which Start checks before reading the config and before connecting.
    ''' </summary>
    Public Sub Cancel()
        _iscanceled = True
    End Sub

    Public Property FileName() As String
        Get
            Return mFileName
        End Get
        Set(ByVal Value As String)
            mFileName = Value
        End Set
    End Property
    ''' <summary>
    ''' Before Start this is the root output folder. Start replaces it with the folder for this
    ''' script's output.
    ''' </summary>
    Public Property OutputDirectory() As String
        Get
            Return mOutputDirectory
        End Get
        Set(ByVal Value As String)
            mOutputDirectory = Value
        End Set
    End Property
    ''' <summary>
    ''' The script's mirrored path under the output folder. It is set by Start and used as the
    ''' prefix of every output file name.
    ''' </summary>
    Public ReadOnly Property OutputFile() As String
        Get
            Return mOutputFile
        End Get
    End Property

    Public Property ErrorLogPrintCommand() As Boolean
        Get
            Return mErrorLogPrintCommand
        End Get
        Set(ByVal Value As Boolean)
            mErrorLogPrintCommand = Value
        End Set
    End Property
    Public Property ProcessLogPrintCommand() As Boolean
        Get
            Return mProcessLogPrintCommand
        End Get
        Set(ByVal Value As Boolean)
            mProcessLogPrintCommand = Value
        End Set
    End Property

    Public Property BatchSeperator() As String
        Get
            Return mBatchSeperator
        End Get
        Set(ByVal Value As String)
            mBatchSeperator = Value
        End Set
    End Property

    ''' <summary>
    ''' Applied to the connection, so each batch gets the whole timeout. ADO counts it in seconds.
    ''' </summary>
    Public Property CommandTimeOut() As Long
        Get
            Return mCommandTimeOut
        End Get
        Set(ByVal Value As Long)
            mCommandTimeOut = Value
        End Set
    End Property

    ''' <summary>
    ''' When set, result files end with the batch time, and batches with no result set also get a
    ''' file.
    ''' </summary>
    Public Property TimeBatchExecution() As Boolean
        Get
            Return mTimeBatchExecution
        End Get
        Set(ByVal Value As Boolean)
            mTimeBatchExecution = Value
        End Set
    End Property


    Public ReadOnly Property ScriptStartTime() As Date
        Get
            Return mScriptStartTime
        End Get
    End Property
    Public ReadOnly Property ScriptDuration() As TimeSpan
        Get
            Return mScriptDuration
        End Get
    End Property

    Public ReadOnly Property ErrorEncountered() As Boolean
        Get
            Return mErrorEncountered
        End Get
    End Property

    ''' <summary>
    ''' Counts every batch sent, including ones that failed.
    ''' </summary>
    Public ReadOnly Property Batches() As Integer
        Get
            Return mBatches
        End Get
    End Property

    ''' <summary>
    ''' Counts open recordsets, including any whose file failed to write.
    ''' </summary>
    Public ReadOnly Property Resultsets() As Integer
        Get
            Return mResultsets
        End Get
    End Property

    Public Property ScriptsRootDirectory() As String
        Get
            Return mScriptsRootDirectory
        End Get
        Set(ByVal Value As String)
            mScriptsRootDirectory = Value
        End Set
    End Property

    Public Property Id() As Integer
        Get
            Return mId
        End Get
        Set(ByVal Value As Integer)
            mId = Value
        End Set
    End Property

    Public ReadOnly Property FileText() As String
        Get
            Return mFileText
        End Get
    End Property

    Public Property DeleteSourceFile() As Boolean
        Get
            Return mDeleteSourceFile
        End Get
        Set(ByVal Value As Boolean)
            mDeleteSourceFile = Value
        End Set
    End Property

    Public Property ManualScript() As Boolean
        Get
            Return mManualScript
        End Get
        Set(ByVal Value As Boolean)
            mManualScript = Value
        End Set
    End Property

    Public Property ConfigFile() As String
        Get
            Return mConfigFile
        End Get
        Set(ByVal Value As String)
            mConfigFile = Value
        End Set
    End Property
    Public Property ParentApplicationName() As String
        Get
            Return mParentApplicationName
        End Get
        Set(ByVal Value As String)
            mParentApplicationName = Value
        End Set
    End Property

    Public Property Owner() As Object
        Get
            Return mOwner
        End Get
        Set(ByVal Value As Object)
            mOwner = Value
        End Set
    End Property

    Public ReadOnly Property Canceled() As Boolean
        Get
            Return _iscanceled
        End Get
    End Property

    ''' <summary>
    ''' Runs after each Execute on this connection, including the Execute calls it makes itself. It
    ''' writes every result of the finished batch, then sends the next batch or, if none is left,
    ''' finishes the script.
    ''' </summary>
    Private Sub AsynchConnection_ExecuteComplete(ByVal RecordsAffected As Integer, ByVal pError As ADODB.Error, ByRef adStatus As ADODB.EventStatusEnum, ByVal pCommand As ADODB.Command, ByVal pRecordset As ADODB.Recordset, ByVal pConnection As ADODB.Connection) Handles AsynchConnection.ExecuteComplete

        Dim tmpBuf As String
        Dim buf As String
        Dim TempDuration As TimeSpan
        ' One duration per batch, shared by all of that batch's result sets.
        TempDuration = Now().Subtract(AsynchStartTime)

        Dim i As Integer
        Dim ResultsetCounter As Integer

        ResultsetCounter = 0


        If Not System.IO.Directory.Exists(mOutputDirectory) Then
            System.IO.Directory.CreateDirectory(mOutputDirectory)
        End If

        ' NextRecordset steps through every result the batch produced. State 1 means open, that
        ' is, a result set with rows and columns.
        While Not pRecordset Is Nothing
            If pRecordset.State = 1 Then
                buf = ""
                ResultsetCounter += 1
                mResultsets += 1
                AddToLog(vbTab & "Creating output file: " & mOutputFile & " Batch " & AsynchBatchCounter & Space(5) & "Resultset " & ResultsetCounter & Space(5) & Format(Now, "MM-dd-yyyy HH.mm.ss.fff") & ".txt", True, True)
                For i = 0 To pRecordset.Fields.Count - 1
                    ' Header line of field names, each followed by a tab.
                    buf = buf & pRecordset.Fields(i).Name() & vbTab
                Next
                Dim SW As System.IO.StreamWriter
                Try
                    ' Example name: "D:\Out\A\x.sql Batch 2     Resultset 1     " followed by the
                    ' time as MM-dd-yyyy HH.mm.ss.fff and ".txt". Batch and result numbers keep
                    ' files from the same script apart.
                    SW = System.IO.File.CreateText(mOutputFile & " Batch " & AsynchBatchCounter & Space(5) & "Resultset " & ResultsetCounter & Space(5) & Format(Now(), "MM-dd-yyyy HH.mm.ss.fff") & ".txt")
                    SW.WriteLine(Now().ToString & vbTab & "Batch: " & AsynchBatchCounter & Space(5) & "Resultset: " & ResultsetCounter & vbNewLine & buf)
                    ' All rows (-1), with tabs between columns, line breaks between rows, and
                    ' nulls written as empty text.
                    SW.WriteLine(pRecordset.GetString(ADODB.StringFormatEnum.adClipString, -1, vbTab, vbNewLine, ""))
                    If mTimeBatchExecution Then
                        SW.WriteLine(vbNewLine & vbNewLine & "Total time: {0} secs.", TempDuration.TotalSeconds)
                    End If
                    SW.Flush()
                    SW.Close()
                    SW = Nothing
                Catch ex As Exception
                    ' The results are lost, so the error is logged and the source file is kept.
                    If Not SW Is Nothing Then SW.Close()
                    AddToErrorLog("Unable to write output file." & vbNewLine & vbTab & vbTab & ex.Message(), True, True)
                    mErrorEncountered = True
                    mDeleteSourceFile = False
                End Try

            Else
                ' Results without rows get a file only when batch timing is on.
                If mTimeBatchExecution Then
                    AddToLog(vbTab & "Creating output file: " & mOutputFile & " Batch " & AsynchBatchCounter & Space(5) & "Non resultset" & Space(5) & Format(Now(), "MM-dd-yyyy HH.mm.ss.fff") & ".txt", True, True)
                    Dim SW As System.IO.StreamWriter
                    SW = System.IO.File.CreateText(mOutputFile & " Batch " & AsynchBatchCounter & Space(5) & "Non resultset" & Space(5) & Format(Now(), "MM-dd-yyyy HH.mm.ss.fff") & ".txt")
                    SW.WriteLine(Now().ToString & vbTab & "Batch: " & AsynchBatchCounter & Space(5) & "Non resultset")
                    SW.Flush()
                    SW.Close()
                    SW = Nothing
                End If
            End If
            pRecordset = pRecordset.NextRecordset()
        End While


        pRecordset = Nothing

        ' Each element is one batch, the separators having been removed by the split. The next
        ' non-empty element is sent as its own command, and arrCounter is left on it.
        While arrCounter < arrFileText.Length - 1 And tmpBuf = ""
            arrCounter += 1
            tmpBuf = arrFileText(arrCounter).Trim
        End While
        If tmpBuf <> "" Then
            AsynchBatchCounter += 1
            mBatches += 1
            AsynchStartTime = Now
            Try
                ' This Execute raises ExecuteComplete again, so each further batch is handled by a
                ' nested call of this handler. A failure is logged and flagged.
                AsynchConnection.Execute(tmpBuf)
            Catch ex As Exception
                AddToErrorLog("Error executing command." & vbNewLine & vbTab & vbTab & ex.Message(), True, True)
                mErrorEncountered = True
                If mErrorLogPrintCommand Then
                End If
            End Try
        Else
            ' Deletion happens only on the call that finds no batch left, that is after the
            ' last results were written. ErrorEncountered is not checked, but a failed output
            ' file has already turned deletion off.
            If mDeleteSourceFile Then
                ' The source file is removed only when DeleteSourceFile is still set at this
                ' point.
                System.IO.File.Delete(mFileName)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Raised when the connection closes; it balances the increment made on a successful connect.
    ''' </summary>
    Private Sub AsynchConnection_Disconnect(ByRef adStatus As ADODB.EventStatusEnum, ByVal pConnection As ADODB.Connection) Handles AsynchConnection.Disconnect
        DBConnCounter.Decrement()
    End Sub

    Private Sub AsynchConnection_ConnectComplete(ByVal pError As ADODB.Error, ByRef adStatus As ADODB.EventStatusEnum, ByVal pConnection As ADODB.Connection) Handles AsynchConnection.ConnectComplete
        ' A failed open also raises this event, with an error status, and is not counted.
        If adStatus = ADODB.EventStatusEnum.adStatusOK Then DBConnCounter.Increment()
    End Sub


End Class
