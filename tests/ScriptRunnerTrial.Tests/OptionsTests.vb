Imports Script_Runner_Trial

Public Class OptionsTests

    ''' <summary>Tools > Options: what frmOptions saves is what frmScriptRunner reads back.</summary>
    <Fact>
    Public Sub OptionsSavedAreTheSettingsTheMainWindowUses()
        Dim Watched As String = NewFolder(), Output As String = NewFolder(), ErrorLogs As String = NewFolder()
        DsnConfig(Watched)
        File.Delete(Application.StartupPath & "\Settings.XML")
        Dim Runner As New frmScriptRunner
        Dim Said As New List(Of String)
        Dim Answers() As Timer = {
            AnswerMessage("Missing config file.", Said),
            AnswerMessage("Incorrect config file.", Said),
            WhenShown("Options", Sub(Dialog)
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

        CallPrivate(Runner, "mnuToolsOptions_Click", Runner, EventArgs.Empty)

        StopWatching(Answers)
        Assert.Empty(Said)
        Assert.Equal(Watched, GetField(Runner, "ScriptDirectory"))
        Assert.Equal(Watched, CType(GetField(Runner, "MyFileWatcher"), FileSystemWatcher).Path)
        Assert.True(CType(GetField(Runner, "MyFileWatcher"), FileSystemWatcher).IncludeSubdirectories)
        Assert.Equal(Output, GetField(Runner, "OutputDirectory"))
        Assert.True(GetField(Runner, "ErrorLog"))
        Assert.Equal(ErrorLogs, GetField(Runner, "ErrorLogDirectory"))
        Assert.False(GetField(Runner, "ProcessLog"))
        Assert.Equal("NEXT", GetField(Runner, "BatchSeperator"))
        Assert.Equal(45L, GetField(Runner, "CommandTimeOut"))
        Assert.True(GetField(Runner, "TimeBatchExecution"))
    End Sub

End Class
