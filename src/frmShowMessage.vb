''' <summary>
''' Shows a message and, if ShowWindowDurationSeconds is above zero when Load runs, closes itself
''' once that many seconds have passed since Load. Set the duration before showing the form, because
''' the timer is only enabled in Load.
''' </summary>
Public Class frmShowMessage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private mStartTime As Date
    ''' <summary>
    ''' Zero, the default, leaves the timer off, so the form stays open until closed.
    ''' </summary>
    Private mShowWindowDurationSeconds As Int16 = 0
    Property ShowWindowDurationSeconds() As Int16
        Get
            Return mShowWindowDurationSeconds
        End Get
        Set(ByVal Value As Int16)
            mShowWindowDurationSeconds = Value
        End Set
    End Property

    Private Sub frmShowMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mStartTime = Now()
        If mShowWindowDurationSeconds > 0 Then
            tmrCloseForm.Enabled = True
        End If
    End Sub

    Private Sub tmrCloseForm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseForm.Tick
        ' Checked on each tick, so with a duration of 5 the form closes on the first tick 5 or
        ' more seconds after Load.
        If DateDiff(DateInterval.Second, mStartTime, Now()) >= mShowWindowDurationSeconds Then
            Me.Close()
        End If
    End Sub
End Class
