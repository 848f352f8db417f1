' Shows progress while a clsSSWorker retrieves a SourceSafe project into a VSS folder beside the
' executable. The caller must set SSDatabase, SSProject and IncludeSubDirectories before the form
' loads, because Load starts the retrieval at once. Worker events update the file counter and name
' labels and show errors. When the worker calls back through the end delegate, the form sets
' DialogResult for the caller and closes itself.
Imports SourceSafeTypeLib

Public Class frmManualSSProjectRetreval
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the FileRetrieved and ErrorOccured handlers attach to whichever
    ''' worker RetrieveSSProject assigns.
    ''' </summary>
    Private WithEvents SSWorker As clsSSWorker

#Region "Private Declarations"
    Private mFilesRetrievedCounter As Double
#End Region

#Region "Public Declarations"
    Private mobjSSDatabase As IVSSDatabase
    Private mSSProject As String
    Private mIncludeSubDirectories As Boolean

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Property Procedures"
    Public Property SSDatabase() As IVSSDatabase
        Get
            Return mobjSSDatabase
        End Get
        Set(ByVal Value As IVSSDatabase)
            mobjSSDatabase = Value
        End Set
    End Property

    Public Property SSProject() As String
        Get
            Return mSSProject
        End Get
        Set(ByVal Value As String)
            mSSProject = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed as String but backed by a Boolean. The setter applies CBool, so text such as "abc"
    ''' throws InvalidCastException, and the getter hands back "True" or "False".
    ''' </summary>
    Public Property IncludeSubDirectories() As String
        Get
            Return mIncludeSubDirectories
        End Get
        Set(ByVal Value As String)
            mIncludeSubDirectories = CBool(Value)
        End Set
    End Property

#End Region

    Public Sub RetrieveSSProject()
        Dim lobjRetrievedFilesCollection As Collection
        Dim llngRecursive As Long
        Dim lobjSSItem As IVSSItem
        Dim lstrLocalStorageDirectory As String

        lobjRetrievedFilesCollection = New Collection

        If mIncludeSubDirectories = True Then
            llngRecursive = 24704
        Else
            llngRecursive = 20608
        End If

        ' mobjSSDatabase must already be set or this call fails with a NullReferenceException.
        lobjSSItem = mobjSSDatabase.VSSItem(mSSProject, False)

        ' For example, a StartupPath of "C:\App" gives "C:\App\VSS\".
        lstrLocalStorageDirectory = System.Windows.Forms.Application.StartupPath & "\VSS\"

        SSWorker = New clsSSWorker
        With SSWorker
            .Owner = Me
            .SSDatabase = mobjSSDatabase
            .LocalStorageDirectory = lstrLocalStorageDirectory
            .SSProject = Me.mSSProject
            .IncludeSubDirectories = mIncludeSubDirectories
            ' The worker reports start and end through these delegates rather than events, and the
            ' end callback is what closes the form.
            .OnclsSSWorkerStart = AddressOf Me.clsSSWorkerStart
            .OnclsSSWorkerEnd = AddressOf Me.clsSSWorkerEnd
            ' Go runs only after every setting and callback above has been assigned.
            .Go()
        End With
    End Sub

#Region "Local Declarations"
    ''' <summary>
    ''' Set to zero only when the form is constructed, so it counts across every retrieval this
    ''' instance runs.
    ''' </summary>
    Private mFilesRetrieved As Long = 0
#End Region

#Region "Event Handlers"

#Region "Form Events"
    Private Sub frmManualSSProjectRetreval_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Retrieving project " & Me.mSSProject
        Me.lblDisplay.Text = "Please wait while the project " & Me.SSProject & " is retrieved for processing."
        ' Retrieval begins as soon as the form loads.
        Me.RetrieveSSProject()
    End Sub
#End Region

#Region "SSWorker Events"
    Private Sub SSWorker_FileRetrieved(ByVal SSFilename As String) Handles SSWorker.FileRetrieved
        mFilesRetrieved += 1
        Me.lblRetrievedFiles.Text = CStr(mFilesRetrieved)
        Me.lblFileRetrieved.Text = SSFilename
        ' Forces a repaint so the new count and file name appear while retrieval continues.
        Me.Refresh()
    End Sub

    Private Sub tmrRetrieveFiles_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub clsSSWorkerStart(ByVal clsSSWorkerObject As clsSSWorker, ByVal clsSSWorkerThread As System.Threading.Thread)
    End Sub

    Public Sub clsSSWorkerEnd(ByVal clsSSWorkerObject As clsSSWorker, ByVal clsSSWorkerThread As System.Threading.Thread)
        ' A cancellation or any exception captured by the worker makes the result Cancel; only a
        ' clean finish gives OK.
        If clsSSWorkerObject.Canceled = True Or clsSSWorkerObject.Exception Is Nothing = False Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The form stays open here and closes only when clsSSWorkerEnd runs.
        SSWorker.Cancel()
    End Sub

    Private Sub SSWorker_ErrorOccured(ByVal Ex As System.Exception) Handles SSWorker.ErrorOccured
        ' The exception's Source is used as the message box title.
        MsgBox(Ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Ex.Source)
    End Sub
#End Region

#End Region

End Class
