''' <summary> What the program's start does before its first window: the settings and the language. </summary>
Public Module Program
    Private Loaded As Boolean

    Public Sub Start()
        If Loaded Then Exit Sub
        LoadSettingsAndLanguage()
        Loaded = True
    End Sub

    ''' <summary> Writes a data file into a new temporary folder and returns its path. </summary>
    Public Function DataFile(ByVal Name As String, ByVal ParamArray Lines() As String) As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath, "StatREC.Tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        Dim FilePath As String = IO.Path.Combine(Folder, Name)
        IO.File.WriteAllLines(FilePath, Lines)
        Return FilePath
    End Function

    ''' <summary> Runs Job with the culture of a system whose decimal separator is a comma. </summary>
    Public Sub InCommaCulture(ByVal Job As Action)
        Dim Saved As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Job()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Saved
        End Try
    End Sub

    ''' <summary> Opens a workspace as the main window does, with these command-line data files. </summary>
    Public Function OpenWorkspace(ByVal ParamArray Files() As String) As frmPermutation
        Start()
        ' A workspace left open by a test closes without asking when the test run ends.
        Dim Workspace As New frmPermutation With {.Args = {"StatREC.exe"}.Concat(Files).ToArray, .CloseWhatSoEver = True}
        Workspace.Show()
        Return Workspace
    End Function
End Module
