' Counts trial launches by storing a counter in the millisecond part of App.ico's creation time in
' the startup folder. Load reads the counter, advances it, and shows the uses left in lblUses and
' in the owner's title. The Owner must therefore be set before the form loads. Load then starts
' tmrSplash. After ten seconds the Tick handler either closes the splash so the application
' continues, or ends the whole process.
Imports System.IO
Public Class frmSplash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Sets the counter's range: with 10, milliseconds 900 to 910.
    ''' </summary>
    Dim TrialUses As Int16 = 10 ' number of trial uses allowed
    Dim StartTime As Date
    Dim ContinueInToApplication As Boolean
    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' check if app.ico file has been modified the specified number of times.
        ' it if has, don't allow use of app
        Dim IconFilePath As String = Application.StartupPath & "\App.ico" ' put an "App.ico" file into the startup folder- i use it to track number of times the application is loaded
        If File.Exists(IconFilePath) Then
            Dim CurrentApplicationIcon As New FileInfo(IconFilePath)
            Dim CurrentApplicationIconCreationTime As DateTime = CurrentApplicationIcon.CreationTime
            Dim UsesLeft As String

            ' A stamp outside 900 to 900 + TrialUses means the counter hasn't started. For
            ' example, 437 ms is rewritten as 901, keeping the date and the whole seconds.
            If CurrentApplicationIconCreationTime.Millisecond > (900 + TrialUses) Or CurrentApplicationIconCreationTime.Millisecond < 900 Then
                File.SetCreationTime(IconFilePath, New DateTime(CurrentApplicationIconCreationTime.Year, CurrentApplicationIconCreationTime.Month, CurrentApplicationIconCreationTime.Day, _
                                CurrentApplicationIconCreationTime.Hour, CurrentApplicationIconCreationTime.Minute, CurrentApplicationIconCreationTime.Second, 901))
                ContinueInToApplication = True

                UsesLeft = 9
            Else
                Select Case CurrentApplicationIconCreationTime.Millisecond
                    ' The counter has reached its limit, so this launch is refused. The stamp is
                    ' still advanced by one.
                    Case 900 + TrialUses
                        File.SetCreationTime(IconFilePath, New DateTime(CurrentApplicationIconCreationTime.Year, CurrentApplicationIconCreationTime.Month, CurrentApplicationIconCreationTime.Day, _
                                    CurrentApplicationIconCreationTime.Hour, CurrentApplicationIconCreationTime.Minute, CurrentApplicationIconCreationTime.Second, CurrentApplicationIconCreationTime.Millisecond + 1))
                        UsesLeft = "No trial uses left."
                        ContinueInToApplication = False
                    Case Else
                        File.SetCreationTime(IconFilePath, New DateTime(CurrentApplicationIconCreationTime.Year, CurrentApplicationIconCreationTime.Month, CurrentApplicationIconCreationTime.Day, _
                                    CurrentApplicationIconCreationTime.Hour, CurrentApplicationIconCreationTime.Minute, CurrentApplicationIconCreationTime.Second, CurrentApplicationIconCreationTime.Millisecond + 1))
                        ' CurrentApplicationIcon still holds the value read before
                        ' SetCreationTime. Digits 2 and 3 of that value are the count, so 905
                        ' gives "05", and 10 - 5 - 1 = 4.
                        UsesLeft = TrialUses - CType(CurrentApplicationIcon.CreationTime.Millisecond.ToString.Substring(1, 2), Double) - 1
                        ContinueInToApplication = True
                End Select
            End If
            ' UsesLeft holds either a number or the refusal text, so the title reads oddly in the
            ' refused case.
            Owner.Text = Owner.Text & " (" & UsesLeft & " trial uses left.)"
            lblUses.Text = UsesLeft

        Else
            ' A missing App.ico counts as no trial.
            lblUses.Text = "Trial Voided."
            ContinueInToApplication = False
        End If

        ' The link spans the whole label text, and that text is passed to Process.Start on click.
        lblWebsite.Links.Add(0, Len(lblWebsite.Text), lblWebsite.Text)
        StartTime = Now()
        tmrSplash.Enabled = True
    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        ' The splash always stays for ten seconds, whether or not the trial is over.
        If DateDiff(DateInterval.Second, StartTime, Now) >= 10 Then
            ' End terminates the whole application, not just this form.
            If ContinueInToApplication Then
                Me.Close()
            Else
                End
            End If
        End If
    End Sub

    Private Sub lblWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWebsite.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
    End Sub
End Class
