Imports System.IO

''' <summary>
''' Makes, renames and deletes the skins of the skin folder and sets, for a chosen form and control,
''' the colours and images that modSkin.frmSkin applies. Each change is written to the skin at
''' once; Apply makes the chosen skin the current one (settings entry 2).
''' </summary>
Public Class frmSkinCreator
    ''' <summary>
    ''' Each entry is {form type name, control name, item, value}, as built in ItemButton_Click; the
    ''' item is a button's Tag. The list is the whole content of the selected skin and is written
    ''' back in full after every change.
    ''' </summary>
    Private SkinEntries As New List(Of String())
    ''' <summary>
    ''' ShowItems skips its work while this is Nothing, so selection events raised before Load
    ''' assigns it do no harm.
    ''' </summary>
    Private ItemButtons() As Button

    Private Sub frmSkinCreator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.SkinCreator_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
        ' Assigned before the form list and skin list are filled, because filling them raises the
        ' selection events that call ShowItems.
        ItemButtons = {btnForeColour, btnBackColour, btnImage, btnBigImage, btnCtrlImage, btnSplashScreenImage}
        ' The program's forms that can be created without arguments.
        cbForms.DisplayMember = "Name"
        ' Setting DataSource selects the first type and raises cbForms_SelectedIndexChanged, which
        ' fills cbControls. A parameterless constructor is required because that handler creates
        ' an instance with Activator.CreateInstance.
        cbForms.DataSource = GetType(frmSkinCreator).Assembly.GetTypes.Where(Function(t) t.IsSubclassOf(GetType(Form)) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing).OrderBy(Function(t) t.Name).ToList
        ' Preselects the current skin (settings entry 2) if its file is listed.
        FillSkins(GetSetting(2))
    End Sub

    Private ReadOnly Property SkinName As String
        Get
            ' An empty string when nothing is selected; each button handler checks for "" before
            ' it touches a skin file.
            Return If(lstSkins.SelectedItem Is Nothing, "", lstSkins.SelectedItem.ToString)
        End Get
    End Property

    Private Sub FillSkins(ByVal Selected As String)
        lstSkins.Items.Clear()
        If Directory.Exists(strSkinFolder) Then
            ' A missing skin folder leaves the list empty and SkinName "".
            For Each strFile As String In Directory.GetFiles(strSkinFolder, "*" & SkinExtension)
                lstSkins.Items.Add(Path.GetFileNameWithoutExtension(strFile))
            Next
        End If
        lstSkins.SelectedItem = Selected
        ' The entries are read here as well because SelectedIndexChanged is raised only when the
        ' selection actually changes, and otherwise SkinEntries could still hold the previous
        ' skin.
        SkinEntries = ReadSkin(SkinName)
        ShowItems()
    End Sub

    Private Sub lstSkins_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSkins.SelectedIndexChanged
        SkinEntries = ReadSkin(SkinName)
        ShowItems()
    End Sub

    ''' <summary> The chosen form itself comes first, then its named controls, found on an instance that is never shown. </summary>
    Private Sub cbForms_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbForms.SelectedIndexChanged
        If cbForms.SelectedItem Is Nothing Then Exit Sub
        ' The form's own name comes first, so the form itself can be chosen like a control.
        Dim Names As New List(Of String) From {CType(cbForms.SelectedItem, Type).Name}
        Try
            ' A constructor that throws is written to a crash file, and the list then holds only
            ' the form's name.
            Using frm As Form = CType(Activator.CreateInstance(CType(cbForms.SelectedItem, Type)), Form)
                AddControlNames(frm, Names)
            End Using
        Catch ex As Exception
            CreateCrashFile(ex)
        End Try
        ' Setting DataSource raises cbControls_SelectedIndexChanged, which refreshes the item
        ' buttons.
        cbControls.DataSource = Names
    End Sub

    Private Sub AddControlNames(ByVal Parent As Control, ByVal Names As List(Of String))
        ' Depth-first, so nested controls follow their container; an unnamed control is skipped,
        ' but its children are still visited.
        For Each Ctrl As Control In Parent.Controls
            If Ctrl.Name <> "" Then Names.Add(Ctrl.Name)
            AddControlNames(Ctrl, Names)
        Next
    End Sub

    Private Sub cbControls_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbControls.SelectedIndexChanged
        ShowItems()
    End Sub

    ''' <summary> The skin's entry for the chosen form, control and item, or Nothing. </summary>
    Private Function FindEntry(ByVal Item As String) As String()
        If cbForms.SelectedItem Is Nothing OrElse cbControls.SelectedItem Is Nothing Then Return Nothing
        ' All three keys must match; if there were duplicates, only the first would be found.
        Return SkinEntries.FirstOrDefault(Function(f) f(0) = CType(cbForms.SelectedItem, Type).Name AndAlso f(1) = cbControls.SelectedItem.ToString AndAlso f(2) = Item)
    End Function

    ''' <summary> The colour buttons show their colour, the image buttons their file name. </summary>
    Private Sub ShowItems()
        If ItemButtons Is Nothing Then Exit Sub
        For Each btn As Button In ItemButtons
            Dim Entry As String() = FindEntry(CStr(btn.Tag))
            If CStr(btn.Tag).EndsWith("Colour") Then
                ' A colour is stored as ARGB integer text: "-16777216" is opaque black. With no
                ' entry, the button shows SystemColors.Control.
                btn.BackColor = If(Entry Is Nothing, SystemColors.Control, Color.FromArgb(CInt(Entry(3))))
                btn.UseVisualStyleBackColor = Entry Is Nothing
            Else
                ' Only the file name is shown, while the entry keeps the full path; "..." means no
                ' image is set.
                btn.Text = If(Entry Is Nothing, "...", Path.GetFileName(Entry(3)))
            End If
        Next
    End Sub

    Private Sub ItemButton_Click(sender As Object, e As EventArgs) Handles btnForeColour.Click, btnBackColour.Click, btnImage.Click, btnBigImage.Click, btnCtrlImage.Click, btnSplashScreenImage.Click
        If SkinName = "" Then
            MsgBox(strLanguage_SkinCreator(22), MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf cbForms.SelectedItem Is Nothing OrElse cbControls.SelectedItem Is Nothing Then
            MsgBox(strLanguage_SkinCreator(27), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Item As String = CStr(CType(sender, Button).Tag), Value As String
        If Item.EndsWith("Colour") Then
            ' The dialog opens on the button's colour, which is the stored colour or
            ' SystemColors.Control.
            cdColour.Color = CType(sender, Button).BackColor
            If cdColour.ShowDialog <> DialogResult.OK Then Exit Sub
            Value = CStr(cdColour.Color.ToArgb)
        Else
            ofdImage.Title = strLanguage_SkinCreator(25)
            If ofdImage.ShowDialog <> DialogResult.OK Then Exit Sub
            Value = ofdImage.FileName
        End If
        ' FindEntry returns the same array reference, so Remove drops the old entry. When there is
        ' none, Remove is simply False, which keeps at most one entry per form, control and item.
        SkinEntries.Remove(FindEntry(Item))
        SkinEntries.Add({CType(cbForms.SelectedItem, Type).Name, cbControls.SelectedItem.ToString, Item, Value})
        ' Each change is saved to the skin file at once; there is no separate save step.
        WriteSkin(SkinName, SkinEntries)
        ShowItems()
    End Sub

    ''' <summary> Asks for a skin name; False when cancelled, empty or not usable as a file name, or taken. </summary>
    Private Function AskSkinName(ByVal Prompt As String, ByRef Name As String) As Boolean
        ' Name arrives prefilled (the current name when renaming); a cancel returns False.
        If Not TypeBox(Prompt, Name, False, Me.Text) Then Return False
        Name = Name.Trim
        ' An empty name or one with characters not allowed in file names is refused without a
        ' message.
        If Name = "" OrElse Name.IndexOfAny(Path.GetInvalidFileNameChars) >= 0 Then Return False
        ' Keeping the old name on rename is refused here too, because its file exists.
        If File.Exists(strSkinFolder & Name & SkinExtension) Then
            MsgBox(strLanguage_SkinCreator(21), MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary> Makes the skin current and writes the settings file. </summary>
    Private Sub SaveCurrentSkin(ByVal Name As String)
        SetSetting(2, Name)
        WriteText(strSettingsFile, strSettings, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
    End Sub

    Private Sub btnNewSkin_Click(sender As Object, e As EventArgs) Handles btnNewSkin.Click
        Dim Name As String = ""
        If Not AskSkinName(strLanguage_SkinCreator(18), Name) Then Exit Sub
        ' A new skin starts as a file with no entries.
        WriteSkin(Name, New List(Of String()))
        FillSkins(Name)
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        Dim OldName As String = SkinName, Name As String = SkinName
        If OldName = "" Then
            MsgBox(strLanguage_SkinCreator(22), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not AskSkinName(strLanguage_SkinCreator(19), Name) Then Exit Sub
        File.Move(strSkinFolder & OldName & SkinExtension, strSkinFolder & Name & SkinExtension)
        ' The setting follows the rename, so a current skin stays current under its new name.
        If GetSetting(2) = OldName Then SaveCurrentSkin(Name)
        FillSkins(Name)
    End Sub

    Private Sub btnDelSkin_Click(sender As Object, e As EventArgs) Handles btnDelSkin.Click
        If SkinName = "" Then
            MsgBox(strLanguage_SkinCreator(22), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox(strLanguage_SkinCreator(20), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        File.Delete(strSkinFolder & SkinName & SkinExtension)
        ' Deleting the current skin also clears the current-skin setting.
        If GetSetting(2) = SkinName Then SaveCurrentSkin("")
        ' "" matches no listed skin, so nothing is selected and the buttons show their empty
        ' state.
        FillSkins("")
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        If SkinName = "" Then
            MsgBox(strLanguage_SkinCreator(22), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Only the setting changes here, because the skin's entries were already written when each
        ' one was set.
        SaveCurrentSkin(SkinName)
        MsgBox(strLanguage_SkinCreator(23), MsgBoxStyle.Information)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
