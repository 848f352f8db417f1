Imports System.Reflection
Imports System.Threading
Imports Script_Runner_Trial

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Joins a frmScriptRunner as its Load joins it (counter category, settings), writes scripts and
''' Config.xml files, and answers the program's dialogs from the message loop so no test waits.
''' </summary>
Friend Module Helpers

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "srt-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    Public Function GetField(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType().GetField(Name, Flags).GetValue(Target)
    End Function

    Public Sub SetField(ByVal Target As Object, ByVal Name As String, ByVal Value As Object)
        Target.GetType().GetField(Name, Flags).SetValue(Target, Value)
    End Sub

    Public Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethod(Name, Flags).Invoke(Target, Args)
    End Function

    ''' <summary>The settings frmScriptRunner's Load reads from Settings.XML, with logging on.</summary>
    Public Function NewRunner(ByVal OutputFolder As String, ByVal ErrorLogFolder As String) As frmScriptRunner
        Dim Runner As New frmScriptRunner
        CallPrivate(Runner, "SetupCategory")
        SetField(Runner, "OutputDirectory", OutputFolder)
        SetField(Runner, "BatchSeperator", "GO")
        SetField(Runner, "CommandTimeOut", 30L)
        SetField(Runner, "TimeBatchExecution", True)
        SetField(Runner, "ErrorLog", True)
        SetField(Runner, "ErrorLogDirectory", ErrorLogFolder)
        Return Runner
    End Function

    ''' <summary>Pumps messages until the runner has completed Count files, and returns them.</summary>
    Public Function WaitForCompleted(ByVal Runner As frmScriptRunner, ByVal Count As Integer) As ArrayList
        Dim Completed As ArrayList = GetField(Runner, "_completeclsWorkerList")
        Dim Deadline As Date = Now.AddSeconds(60)
        While Completed.Count < Count AndAlso Now < Deadline
            Application.DoEvents()
            Thread.Sleep(50)
        End While
        Assert.Equal(Count, Completed.Count)
        Return Completed
    End Function

    ''' <summary>Windows text: batches separated by GO on its own line, CR LF line ends.</summary>
    Public Sub WriteScript(ByVal FileName As String, ParamArray Batches() As String)
        File.WriteAllText(FileName, String.Join(vbCrLf & "GO" & vbCrLf, Batches) & vbCrLf)
    End Sub

    ''' <summary>Writes Config.xml as Tools > Config Files does; Pairs are leaf name, value, ...</summary>
    Public Function WriteConfig(ByVal Folder As String, ParamArray Pairs() As String) As String
        Dim FileName As String = Path.Combine(Folder, "Config.xml")
        XMLConfig.CreateConfigFile(FileName, "CONNSTRING")
        XMLConfig.CreateBranch(FileName, "CONNSTRING", "PROPERTIES")
        For i As Integer = 0 To Pairs.Length - 1 Step 2
            XMLConfig.CreateLeaf(FileName, "CONNSTRING", "PROPERTIES", Pairs(i), Pairs(i + 1))
        Next
        Return FileName
    End Function

    Public Function DsnConfig(ByVal Folder As String) As String
        Return WriteConfig(Folder, "DSN", "ScriptRunner", "USERNAME", "scriptrunner", "PASSWORD", "scriptrunner")
    End Function

    ''' <summary>Output file names below Folder, relative to it, with "/" between folders.</summary>
    Public Function OutputFiles(ByVal Folder As String) As List(Of String)
        Dim Names As New List(Of String)
        For Each FileName As String In Directory.GetFiles(Folder, "*", SearchOption.AllDirectories)
            Names.Add(FileName.Substring(Folder.Length + 1))
        Next
        Names.Sort()
        Return Names
    End Function

    Public Function OutputText(ByVal Folder As String, ByVal Start As String) As String
        Return File.ReadAllText(Path.Combine(Folder, OutputFiles(Folder).Find(Function(Name) Name.StartsWith(Start))))
    End Function

    ''' <summary>
    ''' Runs Action on the first open form whose caption is Caption, once or each time one shows,
    ''' from a timer that ticks in the message loop of whatever modal dialog is running, until
    ''' StopWatching.
    ''' </summary>
    Public Function WhenShown(ByVal Caption As String, ByVal Action As Action(Of Form), Optional ByVal Once As Boolean = True) As System.Windows.Forms.Timer
        Dim Done As Boolean = False
        Dim Watch As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Watch.Tick,
            Sub(sender, e)
                If Done Then Return
                For Each OpenForm As Form In Application.OpenForms
                    If OpenForm.Text = Caption AndAlso OpenForm.Visible Then
                        Done = Once
                        Action(OpenForm)
                        Return
                    End If
                Next
            End Sub
        Watch.Start()
        Return Watch
    End Function

    ''' <summary>Answers OK, or No, to the message box with this caption each time it shows, and records it.</summary>
    Public Function AnswerMessage(ByVal Caption As String, ByVal Said As List(Of String)) As System.Windows.Forms.Timer
        Return WhenShown(Caption, Sub(Box)
                                      Said.Add(Caption)
                                      If Not Press(Box, "OK") Then Press(Box, "No")
                                  End Sub, False)
    End Function

    ''' <summary>Clicks the button captioned Caption, access key aside, on Owner or below it.</summary>
    Public Function Press(ByVal Owner As Control, ByVal Caption As String) As Boolean
        For Each Child As Control In Owner.Controls
            If TypeOf Child Is Button AndAlso Child.Text.Replace("&", "") = Caption Then
                CType(Child, Button).PerformClick()
                Return True
            End If
            If Press(Child, Caption) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Types Text into the first editable drop-down box on Owner or below it, as a file name.</summary>
    Public Function TypeInto(ByVal Owner As Control, ByVal Text As String) As Boolean
        For Each Child As Control In Owner.Controls
            If Child.GetType() Is GetType(ComboBox) AndAlso CType(Child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then
                Child.Text = Text
                Return True
            End If
            If TypeInto(Child, Text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Settings.XML beside the program, as Tools > Options writes it, or an older one without database settings.</summary>
    Public Sub WriteSettings(ByVal MonitoringPath As String, ByVal OutputPath As String, Optional ByVal DatabaseSettings As Boolean = True)
        Dim FileName As String = Application.StartupPath & "\Settings.XML"
        XMLConfig.CreateConfigFile(FileName, "PARAMETERS")
        XMLConfig.CreateBranch(FileName, "PARAMETERS", "CONFIGFILEUSAGE")
        XMLConfig.CreateLeaf(FileName, "PARAMETERS", "CONFIGFILEUSAGE", "USEDBY", "APPLICATION")
        XMLConfig.CreateBranch(FileName, "PARAMETERS", "MONITORINGSERVICE")
        XMLConfig.CreateLeaf(FileName, "PARAMETERS", "MONITORINGSERVICE", "MONITORINGPATH", MonitoringPath)
        XMLConfig.CreateLeaf(FileName, "PARAMETERS", "MONITORINGSERVICE", "OUTPUTPATH", OutputPath)
        If Not DatabaseSettings Then Return
        XMLConfig.CreateBranch(FileName, "PARAMETERS", "DATABASESETTINGS")
        XMLConfig.CreateLeaf(FileName, "PARAMETERS", "DATABASESETTINGS", "BATCHSEPERATOR", "GO")
        XMLConfig.CreateLeaf(FileName, "PARAMETERS", "DATABASESETTINGS", "COMMANDTIMEOUT", "30")
    End Sub

    ''' <summary>The splash counts the trial on App.ico beside the program, here the test host.</summary>
    Public Sub CopyTrialIcon()
        Dim Icon As String = Path.Combine(Application.StartupPath, "App.ico")
        If Not File.Exists(Icon) Then File.Copy(Path.Combine(Path.GetDirectoryName(New Uri(GetType(Helpers).Assembly.CodeBase).LocalPath), "App.ico"), Icon)
    End Sub

    Public Sub StopWatching(ParamArray Watches() As System.Windows.Forms.Timer)
        For Each Watch As System.Windows.Forms.Timer In Watches
            Watch.Dispose()
        Next
    End Sub

End Module
