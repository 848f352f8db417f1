Imports System.Reflection
Imports System.Text
Imports Script_Runner_Trial

''' <summary>
''' The help file that every form's HelpProvider names, as the build places it beside the program.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub HelpFileBesideTheProgramHoldsEveryTopicTheFormsName()
        ' CodeBase gives the test assembly's location as a URI, and LocalPath turns it into a
        ' folder path.
        Dim TestFolder As String = Path.GetDirectoryName(New Uri(GetType(HelpTests).Assembly.CodeBase).LocalPath)
        ' Climbs five folders from the test output to the repository root, then goes into the
        ' program's build output, reusing the name of the test folder's parent so both outputs
        ' come from the same build.
        Dim ProgramFolder As String = Path.Combine(TestFolder, "..", "..", "..", "..", "..", "src", "bin",
                                                   Path.GetFileName(Path.GetDirectoryName(TestFolder)), "net48")
        Dim Topics As New List(Of String)
        For Each FormType As Type In GetType(frmScriptRunner).Assembly.GetTypes()
            ' Only Form subclasses with a HelpProvider property are created. Each must name
            ' Script_Runner.chm and adds every keyword set on its controls.
            Dim Provider As PropertyInfo = FormType.GetProperty("HelpProvider", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If FormType.IsSubclassOf(GetType(Form)) AndAlso Provider IsNot Nothing Then
                Using Screen As Form = Activator.CreateInstance(FormType)
                    Dim Help As HelpProvider = Provider.GetValue(Screen)
                    Assert.Equal("Script_Runner.chm", Help.HelpNamespace)
                    AddTopics(Help, Screen, Topics)
                End Using
            End If
        Next

        ' Reading the compiled help as UTF-8 text lets the topic paths stored inside it be
        ' searched as strings. Each keyword, with backslashes turned into slashes, must appear
        ' after a slash.
        Dim HelpFile As String = Encoding.UTF8.GetString(File.ReadAllBytes(Path.Combine(ProgramFolder, "Script_Runner.chm")))
        ' Without this check, the loop below would pass with nothing to check if no form named a
        ' topic.
        Assert.NotEmpty(Topics)
        For Each Topic As String In Topics
            Assert.Contains("/" & Topic.Replace("\", "/"), HelpFile)
        Next
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth first, because keywords can sit on controls nested inside
    ''' other controls.
    ''' </summary>
    Private Sub AddTopics(ByVal Help As HelpProvider, ByVal Parent As Control, ByVal Topics As List(Of String))
        For Each Child As Control In Parent.Controls
            If Not String.IsNullOrEmpty(Help.GetHelpKeyword(Child)) Then Topics.Add(Help.GetHelpKeyword(Child))
            AddTopics(Help, Child, Topics)
        Next
    End Sub
End Class
