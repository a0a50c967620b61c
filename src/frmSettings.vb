Imports System.IO

''' <summary>
''' Edits the settings file's entries that the program reads: language (1), skin (2), the data and
''' save folders (46, 47), the significance level (48), the decimal separator (49), the workspace
''' colouring and text options (50, 51, 58, 59) and the six colours (52-57). Apply writes them to
''' the file and sets the globals a workspace sets from them at its Load.
''' </summary>
Public Class frmSettings
    ''' <summary> The colours of entries 52-57 while they are "default" (modGlobal's initial values). </summary>
    Private ReadOnly DefaultColours() As Color = {Color.LightGoldenrodYellow, Color.Blue, Color.BlueViolet, Color.Crimson, Color.FromArgb(-6132608), Color.DarkBlue}
    ''' <summary> The shipped values of the entries this window edits. </summary>
    Private ReadOnly DefaultValues As New Dictionary(Of Integer, String) From {
        {1, "English"}, {2, ""}, {46, "Data\"}, {47, "%MyDocuments%\StatREC\"}, {48, "0.05"}, {49, "."}, {50, "True"}, {51, "True"},
        {52, "default"}, {53, "default"}, {54, "default"}, {55, "default"}, {56, "default"}, {57, "default"}, {58, "True"}, {59, "True"}}
    Private ColourButtons(), DefaultButtons() As Button

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The language routine overwrites the boxes on the tab pages, so they are filled after it.
        modChangeLanguage.Settings_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
        ColourButtons = {btnSigLvlClr, btnOutputClr, btnMeanClr, btnMedianClr, btnDataSetHeadersClr, btnWorkSpaceClr}
        DefaultButtons = {btnSigLvlDefault, btnOutputDefault, btnMeanDefault, btnMedianDefault, btnDataSetHeadersDefault, btnWorkSpaceDefault}
        If Directory.Exists(strLanguageFolders) Then cbLanguage.Items.AddRange(Directory.GetDirectories(strLanguageFolders).Select(Function(d) GetFolderNameAlone(d)).OrderBy(Function(s) s).ToArray)
        ' The empty item is "no skin".
        cbSkin.Items.Add("")
        If Directory.Exists(strSkinFolder) Then cbSkin.Items.AddRange(Directory.GetFiles(strSkinFolder, "*" & SkinExtension).Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(s) s).ToArray)
        cbDecimalSeparator.Items.AddRange({".", ","})
        FillBoxes(AddressOf GetSetting)
    End Sub

    ''' <summary> Shows the value of each entry, Value(N) being the value of entry N. </summary>
    Private Sub FillBoxes(ByVal Value As Func(Of Integer, String))
        cbLanguage.SelectedItem = Value(1)
        cbSkin.SelectedItem = Value(2)
        txtDataPath.Text = Value(46)
        txtSaveDir.Text = Value(47)
        rdbUserDefined.Checked = Not (IsNumeric(Value(48)) AndAlso CDbl(Value(48)) = 0.05)
        rdbProgramDefined.Checked = Not rdbUserDefined.Checked
        txtSignificanceLvl.Text = Value(48)
        cbDecimalSeparator.SelectedItem = Value(49)
        chkColourWorkspace.Checked = Value(50).ToLower = "true"
        chkColourOutput.Checked = Value(51).ToLower = "true"
        For i As Integer = 0 To 5
            SetColour(i, Value(52 + i))
        Next
        chkWarnForTooMuchWSText.Checked = Value(58).ToLower = "true"
        chkShowWorkSpaceText.Checked = Value(59).ToLower = "true"
    End Sub

    ''' <summary> The button keeps the entry's value in its Tag and shows the colour it stands for. </summary>
    Private Sub SetColour(ByVal Index As Integer, ByVal Value As String)
        ColourButtons(Index).Tag = Value
        ColourButtons(Index).BackColor = If(Value = "" OrElse Value.ToLower = "default", DefaultColours(Index), Color.FromArgb(CInt(Value)))
    End Sub

    Private Sub rdbUserDefined_CheckedChanged(sender As Object, e As EventArgs) Handles rdbUserDefined.CheckedChanged
        txtSignificanceLvl.Enabled = rdbUserDefined.Checked
        If rdbProgramDefined.Checked Then txtSignificanceLvl.Text = "0.05"
    End Sub

    Private Sub ColourButton_Click(sender As Object, e As EventArgs) Handles btnSigLvlClr.Click, btnOutputClr.Click, btnMeanClr.Click, btnMedianClr.Click, btnDataSetHeadersClr.Click, btnWorkSpaceClr.Click
        cdColour.Color = CType(sender, Button).BackColor
        If cdColour.ShowDialog = DialogResult.OK Then SetColour(Array.IndexOf(ColourButtons, sender), CStr(cdColour.Color.ToArgb))
    End Sub

    Private Sub DefaultButton_Click(sender As Object, e As EventArgs) Handles btnSigLvlDefault.Click, btnOutputDefault.Click, btnMeanDefault.Click, btnMedianDefault.Click, btnDataSetHeadersDefault.Click, btnWorkSpaceDefault.Click
        SetColour(Array.IndexOf(DefaultButtons, sender), "default")
    End Sub

    Private Sub cmdCurrent_Click(sender As Object, e As EventArgs) Handles cmdCurrent.Click
        FillBoxes(AddressOf GetSetting)
    End Sub

    Private Sub cmdDefault_Click(sender As Object, e As EventArgs) Handles cmdDefault.Click
        FillBoxes(Function(i) DefaultValues(i))
    End Sub

    Private Sub cmdApply_Click(sender As Object, e As EventArgs) Handles cmdApply.Click
        Dim Significance As String = "0.05"
        If rdbUserDefined.Checked Then
            If Not IsNumeric(txtSignificanceLvl.Text) OrElse CDbl(txtSignificanceLvl.Text) <= 0 OrElse CDbl(txtSignificanceLvl.Text) >= 1 Then
                MsgBox(strLanguage_Settings(83), MsgBoxStyle.Exclamation)
                txtSignificanceLvl.Focus()
                Exit Sub
            End If
            Significance = CStr(CDbl(txtSignificanceLvl.Text))
        End If
        ' A folder typed anew must exist.
        For Each Folder As KeyValuePair(Of Integer, TextBox) In {New KeyValuePair(Of Integer, TextBox)(46, txtDataPath), New KeyValuePair(Of Integer, TextBox)(47, txtSaveDir)}
            Dim strFolder As String = doProperPathName(doResolveWildNames(Folder.Value.Text, False))
            If Folder.Value.Text.Trim <> GetSetting(Folder.Key) AndAlso Not Directory.Exists(strFolder) Then
                MsgBox(strLanguage_Settings(84) & strFolder, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next

        SetSetting(1, If(cbLanguage.SelectedItem Is Nothing, GetSetting(1), cbLanguage.Text))
        SetSetting(2, cbSkin.Text)
        SetSetting(46, txtDataPath.Text.Trim)
        SetSetting(47, txtSaveDir.Text.Trim)
        SetSetting(48, Significance)
        SetSetting(49, If(cbDecimalSeparator.SelectedItem Is Nothing, ".", cbDecimalSeparator.Text))
        SetSetting(50, CStr(chkColourWorkspace.Checked))
        SetSetting(51, CStr(chkColourOutput.Checked))
        For i As Integer = 0 To 5
            SetSetting(52 + i, CStr(ColourButtons(i).Tag))
        Next
        SetSetting(58, CStr(chkWarnForTooMuchWSText.Checked))
        SetSetting(59, CStr(chkShowWorkSpaceText.Checked))
        WriteText(strSettingsFile, strSettings, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)

        ' The globals a workspace sets from these entries at its Load.
        strDataDir = doProperPathName(doResolveWildNames(GetSetting(46), False))
        strSaveDir = doProperPathName(doResolveWildNames(GetSetting(47), False))
        SignificanceLvl = CDbl(Significance)
        strDecimalSeparator = GetSetting(49)
        ShowWorkSpaceColoured = chkColourWorkspace.Checked
        showOutputColoured = chkColourOutput.Checked
        SignificanceLvlClr = btnSigLvlClr.BackColor
        OutputMainVariablesColours = btnOutputClr.BackColor
        MeanColour = btnMeanClr.BackColor
        MedianColour = btnMedianClr.BackColor
        DatasetHeadersColours = btnDataSetHeadersClr.BackColor
        WorkSpaceMainVariablesColours = btnWorkSpaceClr.BackColor
        CheckForTooMuchWSText = chkWarnForTooMuchWSText.Checked
        ShowWorkSpaceText = chkShowWorkSpaceText.Checked
        ' The language of entry 1 becomes current for the windows opened from now on.
        LoadSettingsAndLanguage()
        If MainForm IsNot Nothing Then Main_Language(MainForm)
        MsgBox(strLanguage_Settings(82), MsgBoxStyle.Information)
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
