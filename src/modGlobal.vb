''' <summary>
''' Holds application-wide settings: folder paths, a significance level, display toggles, highlight
''' colours and numeric limits. Each is public and set when the module starts, so any code can read
''' or change it.
''' </summary>
Module modGlobal
    ''' <summary>
    ''' Each path ends in a backslash so a file name can be joined straight on.
    ''' </summary>
    Public strDataDir As String = My.Application.Info.DirectoryPath & "\Data\"
    Public strFunctions As String = My.Application.Info.DirectoryPath & "\Functions\"
    Public strDBDir As String = My.Application.Info.DirectoryPath & "\Database\"
    Public strSaveDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\StatREC\"
    Public SignificanceLvl As Double = 0.05
    Public CheckForTooMuchWSText As Boolean = True
    Public ShowWorkSpaceText As Boolean = True
    Public LastShowWorkSpaceText As Boolean = True
    Public ShowWorkSpaceColoured As Boolean = True
    Public showOutputColoured As Boolean = True
    Public SignificanceLvlClr As Color = Color.LightGoldenrodYellow
    Public OutputMainVariablesColours As Color = Color.Blue
    Public MeanColour As Color = Color.BlueViolet
    Public MedianColour As Color = Color.Crimson
    Public DatasetHeadersColours As Color = Color.FromArgb(-6132608)
    Public WorkSpaceMainVariablesColours As Color = Color.DarkBlue
    Public MaxRoundNum As Integer = 3
    Public MaxTextSize As Integer = 10
End Module
