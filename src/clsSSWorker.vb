''' <summary>
''' Copies every file under a SourceSafe project into a local folder tree, on a thread-pool thread.
''' Go queues Start, which keeps a queue of project paths seeded with SSProject. For each path at
''' the head, Start lists the project, gets each file to the matching local path, appends
''' subprojects to the tail when IncludeSubDirectories is set, then drops the head, so projects are
''' walked breadth first. FileRetrieved is raised for each file, and ErrorOccured for the failure
''' that stops the walk. Cancel sets a flag that is checked before each child item.
''' </summary>
Public Class clsSSWorker

    Dim mId As Integer
    Dim mOwner As Object
    Dim mobjSSDatabase As SourceSafeTypeLib.IVSSDatabase
    Dim mSSProject As String

    Dim mIncludeSubDirectories As Boolean
    Dim mLocalStorageDirectory As String

    ''' <summary>
    ''' Set by Cancel and read by Start between children. Nothing resets it, so a canceled worker
    ''' stays canceled.
    ''' </summary>
    Dim mCanceled As Boolean
    ''' <summary>
    ''' Holds the exception that stopped the walk. It stays Nothing when no lookup or get fails.
    ''' </summary>
    Dim mException As Exception
    Public OnclsSSWorkerStart As clsSSWorkerStart
    Public OnclsSSWorkerEnd As clsSSWorkerEnd

    Public Delegate Sub clsSSWorkerStart(ByVal clsSSWorkerObject As clsSSWorker, ByVal clsSSWorkerThread As System.Threading.Thread)
    Public Delegate Sub clsSSWorkerEnd(ByVal clsSSWorkerObject As clsSSWorker, ByVal clsSSWorkerThread As System.Threading.Thread)

    ''' <summary>
    ''' Both events are raised on the thread running Start, which is a pool thread when Go is used.
    ''' </summary>
    Public Event FileRetrieved(ByVal SSFilename As String)
    Public Event ErrorOccured(ByVal Ex As Exception)

    ''' <summary>
    ''' Returns at once, and Start runs later on a pool thread. The state argument is not used.
    ''' </summary>
    Public Sub Go()
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf Start)
    End Sub
    ''' <summary>
    ''' OnclsSSWorkerEnd is reached after a normal finish, a cancel, the first failed file or a
    ''' failed project lookup, so a caller can rely on it to release the worker.
    ''' </summary>
    Public Sub Start(ByVal state As Object)
        If OnclsSSWorkerStart Is Nothing = False Then
            OnclsSSWorkerStart(Me, System.Threading.Thread.CurrentThread)
        End If

        Dim SSItem As SourceSafeTypeLib.IVSSItem
        Dim SSChild As SourceSafeTypeLib.IVSSItem
        Dim arrName() As String

        ' A 1-based Collection used as a queue. Item 1 is the project being listed, and new
        ' subprojects go on the end.
        Dim objFileCollection As New Collection
        Dim lclLocalStorageDirectory As String
        Dim lclSSAttributes As Long
        lclSSAttributes = 24704

        ' A failed project or folder lookup ends the walk as a failed file does, so the end
        ' callback still runs.
        Try
            ' The root is looked up first, so a missing project fails here, before anything is
            ' queued.
            SSItem = mobjSSDatabase.VSSItem(mSSProject)
            ' Child paths are made by appending to this string, so the root should end in "/". For
            ' example, with "$/A/" a subproject B becomes "$/A/B/".
            objFileCollection.Add(mSSProject)

            While (objFileCollection.Count > 0 And mCanceled = False)
                SSItem = mobjSSDatabase.VSSItem(objFileCollection.Item(1))
                System.Windows.Forms.Application.DoEvents()
                For Each SSChild In SSItem.Items(False)
                    If mCanceled Then
                        ' Exit While leaves both the For Each and the loop, so the rest of the
                        ' queue is abandoned.
                        Exit While
                    End If
                    Select Case SSChild.Type
                        ' Subprojects are queued only when IncludeSubDirectories is set, and their
                        ' paths end in "/" so a child name can be appended directly.
                        Case SourceSafeTypeLib.VSSItemType.VSSITEM_PROJECT
                            If mIncludeSubDirectories Then
                                objFileCollection.Add(objFileCollection(1) & SSChild.Name & "/")
                                System.Windows.Forms.Application.DoEvents()
                            End If
                        Case SourceSafeTypeLib.VSSItemType.VSSITEM_FILE
                            Try
                                ' Example: SSProject "$/A/", LocalStorageDirectory "C:\Out\", head
                                ' "$/A/B/" and child "x.sql" give "C:\Out\B/", then
                                ' "C:\Out\B\x.sql". Replace substitutes every occurrence of
                                ' SSProject in the path.
                                lclLocalStorageDirectory = Replace(objFileCollection(1), mSSProject, mLocalStorageDirectory).Replace("/", "\") & SSChild.Name
                                SSChild.Get(lclLocalStorageDirectory, lclSSAttributes)

                                ' Resets the fetched copy to normal attributes, which clears flags
                                ' such as read-only.
                                SetAttr(lclLocalStorageDirectory, FileAttribute.Normal)
                                ' The event carries the SourceSafe path, not the local one.
                                RaiseEvent FileRetrieved(objFileCollection(1) & SSChild.Name)
                                System.Windows.Forms.Application.DoEvents()
                            Catch ex As Exception
                                mException = ex
                                RaiseEvent ErrorOccured(ex)
                                Exit While
                            End Try
                    End Select
                Next
                ' Dequeues the listed project. The Collection shifts, so the next queued path
                ' becomes item 1.
                objFileCollection.Remove(1)
            End While
        Catch ex As Exception
            mException = ex
            RaiseEvent ErrorOccured(ex)
        End Try
        SSItem = Nothing
        SSChild = Nothing
        arrName = Nothing
        objFileCollection = Nothing
        If OnclsSSWorkerEnd Is Nothing = False Then
            OnclsSSWorkerEnd(Me, System.Threading.Thread.CurrentThread)
        End If
    End Sub
#Region "Properties"
    Public Property SSDatabase() As SourceSafeTypeLib.IVSSDatabase
        Get
            SSDatabase = mobjSSDatabase
        End Get
        Set(ByVal Value As SourceSafeTypeLib.IVSSDatabase)
            mobjSSDatabase = Value
        End Set
    End Property

    Public Property SSProject() As String
        Get
            SSProject = mSSProject
        End Get
        Set(ByVal Value As String)
            mSSProject = Value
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

    Public Property Owner() As Object
        Get
            Return mOwner
        End Get
        Set(ByVal Value As Object)
            mOwner = Value
        End Set
    End Property

    Public Property LocalStorageDirectory() As String
        Get
            LocalStorageDirectory = mLocalStorageDirectory
        End Get
        Set(ByVal Value As String)
            mLocalStorageDirectory = Value
        End Set
    End Property


    ''' <summary>
    ''' Set converts the text to Boolean, so "True" or "False" work and other text throws
    ''' InvalidCastException. Get returns "True" or "False".
    ''' </summary>
    Public Property IncludeSubDirectories() As String
        Get
            IncludeSubDirectories = mIncludeSubDirectories
        End Get
        Set(ByVal Value As String)
            mIncludeSubDirectories = Value
        End Set
    End Property

    Public ReadOnly Property Canceled() As Boolean
        Get
            Return mCanceled
        End Get
    End Property

    Public ReadOnly Property Exception() As Exception
        Get
            Return mException
        End Get
    End Property

#End Region
    ''' <summary>
    ''' Only raises the flag. A Get already in progress finishes, and the walk stops at the next
    ''' check.
    ''' </summary>
    Public Sub Cancel()
        mCanceled = True
    End Sub


End Class
