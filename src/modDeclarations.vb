Imports Microsoft.Win32

''' <summary>
''' Program-wide declarations: folders, the loaded settings and language, the program's registry
''' key, the registered user and numeric limits.
''' </summary>
Module modDeclarations
    Public strLanguageFolders As String = My.Application.Info.DirectoryPath & "\Lang\"
    Public CurrentLanguage As String = "English"
    ''' <summary> Module messages, line N of the language's Modules.lng. </summary>
    Public strModLanguage() As String = {}
    Public strSettingsFolder As String = My.Application.Info.DirectoryPath & "\Settings\"
    Public strSettingsFile As String = strSettingsFolder & "Settings.ini"
    ''' <summary> Lines of the settings file: entry N on line N as "NNNKey=value". </summary>
    Public strSettings() As String = {}
    Public strSkinFolder As String = My.Application.Info.DirectoryPath & "\Skins\"
    Public strCrashFolder As String = My.Application.Info.DirectoryPath & "\Crash Reports\"
    Public strPresentation As String = ""
    Public strDecimalSeparator As String = "."

    Public strProgramRegistrySubKey As String = "Software\" & My.Application.Info.ProductName
    Public strProgramRegistryKeyName As String = Registry.CurrentUser.Name & "\" & strProgramRegistrySubKey

    Public UserName As String = "None"
    Public Licensee As String = ""
    Public MainForm As frmMain
    ''' <summary> Folder of the online licence lists, from the settings; it ends with "/". </summary>
    Public MainFolderOnline As String = My.Settings.MainFolderOnline
    Public isInternetAvailable As Boolean = False
    Public ProgramArchitecture As Integer = If(Environment.Is64BitProcess, 64, 32)

    Public Const CypherEncryptionNum As Integer = 7
    Public Const MaxInteger As Integer = Integer.MaxValue
    Public Const MinInteger As Integer = Integer.MinValue
    Public Const MinDecimal As Decimal = Decimal.MinValue
    Public Const MinDouble As Double = Double.MinValue

    ''' <summary>
    ''' Reads the settings file and the module messages of the current language. The language is
    ''' entry 1 of the settings file when it names an existing language folder.
    ''' </summary>
    Public Sub LoadSettingsAndLanguage()
        ReadFile(strSettingsFile, strSettings, "ReadToEnd", False, 1)
        Dim strLanguageSetting As String = GetSetting(1)
        If strLanguageSetting <> "" AndAlso IO.Directory.Exists(strLanguageFolders & strLanguageSetting) Then CurrentLanguage = strLanguageSetting
        ReadFile(strLanguageFolders & CurrentLanguage & "\Modules.lng", strModLanguage, "ReadToEnd", False, 1)
    End Sub

    ''' <summary> The value of settings entry N, the text after its "NNNKey=" prefix. </summary>
    Public Function GetSetting(ByVal Index As Integer) As String
        If Index >= strSettings.Length OrElse Not strSettings(Index).Contains("=") Then Return ""
        Return strSettings(Index).Substring(strSettings(Index).IndexOf("=") + 1)
    End Function

    ''' <summary> Sets the value of settings entry N, keeping its "NNNKey=" prefix. </summary>
    Public Sub SetSetting(ByVal Index As Integer, ByVal Value As String)
        strSettings(Index) = strSettings(Index).Substring(0, strSettings(Index).IndexOf("=") + 1) & Value
    End Sub
End Module
