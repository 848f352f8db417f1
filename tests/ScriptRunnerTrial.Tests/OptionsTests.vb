Imports Script_Runner_Trial

Public Class OptionsTests

    ''' <summary>Tools > Options: what frmOptions saves is what frmScriptRunner reads back.</summary>
    <Fact>
    Public Sub OptionsSavedAreTheSettingsTheMainWindowUses()
        ' Three fresh folders mean the values read back can only have come from what the dialog
        ' saved.
        Dim Watched As String = NewFolder(), Output As String = NewFolder(), ErrorLogs As String = NewFolder()
        DsnConfig(Watched)
        ' Removing Settings.XML keeps any earlier test's settings from supplying the values
        ' asserted below.
        File.Delete(Application.StartupPath & "\Settings.XML")
        Dim Runner As New frmScriptRunner
        Dim Said As New List(Of String)
        ' The two config-file message boxes are answered if they appear and recorded in Said,
        ' which must stay empty.
        Dim Answers() As Timer = {
            AnswerMessage("Missing config file.", Said),
            AnswerMessage("Incorrect config file.", Said),
            WhenShown("Options", Sub(Dialog)
                                     ' From the dialog's own message loop, sets each option to a
                                     ' value that differs from the helpers' defaults (NEXT rather
                                     ' than GO, 45 rather than 30), then presses OK.
                                     Dim Options As frmOptions = Dialog
                                     Options.txtMonitoringPath.Text = Watched
                                     Options.chkIncludeSubDirectories.Checked = True
                                     Options.txtOutputPath.Text = Output
                                     Options.chkLogErrors.Checked = True
                                     Options.txtErrorLogPath.Text = ErrorLogs
                                     Options.txtbatchSeperator.Text = "NEXT"
                                     Options.nudCommandTimeout.Value = 45
                                     Options.chkTimeBatchExecution.Checked = True
                                     Options.btnOk.PerformClick()
                                 End Sub)}

        ' The Options dialog runs modally, so this call returns only after the timer has pressed
        ' OK.
        CallPrivate(Runner, "mnuToolsOptions_Click", Runner, EventArgs.Empty)

        StopWatching(Answers)
        Assert.Empty(Said)
        Assert.Equal(Watched, GetField(Runner, "ScriptDirectory"))
        Assert.Equal(Watched, CType(GetField(Runner, "MyFileWatcher"), FileSystemWatcher).Path)
        Assert.True(CType(GetField(Runner, "MyFileWatcher"), FileSystemWatcher).IncludeSubdirectories)
        Assert.Equal(Output, GetField(Runner, "OutputDirectory"))
        Assert.True(GetField(Runner, "ErrorLog"))
        Assert.Equal(ErrorLogs, GetField(Runner, "ErrorLogDirectory"))
        ' ProcessLog stays False because the dialog set no process-log option.
        Assert.False(GetField(Runner, "ProcessLog"))
        Assert.Equal("NEXT", GetField(Runner, "BatchSeperator"))
        ' CommandTimeOut is held as a Long, so 45L is needed for Assert.Equal to match.
        Assert.Equal(45L, GetField(Runner, "CommandTimeOut"))
        Assert.True(GetField(Runner, "TimeBatchExecution"))
    End Sub

    ''' <summary>
    ''' A start with settings that lack the database leaves sends the user to Options, which fills
    ''' its defaults for what the file lacks; the main window then takes what Options saved.
    ''' </summary>
    <Fact>
    Public Sub StartWithMissingSettingsTakesThemFromOptions()
        ' False leaves out the DATABASESETTINGS branch, so the start finds no batch separator or
        ' command timeout.
        WriteSettings(NewFolder(), NewFolder(), False)
        ' The splash shown on start needs App.ico beside the test host.
        CopyTrialIcon()
        Dim Runner As New frmScriptRunner
        Dim Shown As New List(Of String)
        Dim Answers() As Timer = {
            WhenShown("Missing settings.", Sub(Box) Press(Box, "Yes")),
            WhenShown("Options", Sub(Dialog)
                                     Dim Options As frmOptions = Dialog
                                     ' Records what Options shows before any edit. "False GO 30"
                                     ' means subdirectories are unchecked and the defaults GO and
                                     ' 30 are filled in for the missing leaves.
                                     Shown.Add(Options.chkIncludeSubDirectories.Checked & " " & Options.txtbatchSeperator.Text & " " & Options.nudCommandTimeout.Value)
                                     Options.txtbatchSeperator.Text = "NEXT"
                                     Options.nudCommandTimeout.Value = 45
                                     Options.chkTimeBatchExecution.Checked = True
                                     Options.btnOk.PerformClick()
                                 End Sub)}

        ' Show runs Load, which asks about the missing settings and opens Options. Both timers
        ' answer from inside those modal loops.
        Runner.Show()

        StopWatching(Answers)
        Assert.Equal({"False GO 30"}, Shown)
        Assert.Equal("NEXT", GetField(Runner, "BatchSeperator"))
        Assert.Equal(45L, GetField(Runner, "CommandTimeOut"))
        Assert.True(GetField(Runner, "TimeBatchExecution"))
        Runner.Close()
    End Sub

    <Fact>
    Public Sub AppConfigFillsItsDefaultsForLeavesTheFileLacks()
        ' Without the database leaves, frmAppConfig still shows the saved output path, and it
        ' fills in GO and 30 as Options does.
        Dim Output As String = NewFolder()
        WriteSettings(NewFolder(), Output, False)
        Using Config As New frmAppConfig
            Config.Show()
            Assert.Equal(Output, Config.txtOutputPath.Text)
            Assert.False(Config.chkIncludeSubDirectories.Checked)
            Assert.Equal("GO", Config.txtbatchSeperator.Text)
            ' nudCommandTimeout.Value is a Decimal, hence 30D.
            Assert.Equal(30D, Config.nudCommandTimeout.Value)
        End Using
    End Sub

End Class
