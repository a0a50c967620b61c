''' <summary>
''' Maintenance of the program's Database folder (strDBDir). The program holds no database engine,
''' so the actions work on the files of that folder.
''' </summary>
Public Class frmDatabaseMaintenance
    Private Sub frmDatabaseMaintenance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.DatabaseMaintenance_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
    End Sub

    ''' <summary> The files of the database folder; with none, says so and returns an empty array. </summary>
    Private Function DatabaseFiles() As String()
        Dim Files() As String = If(IO.Directory.Exists(strDBDir), IO.Directory.GetFiles(strDBDir), New String() {})
        If Files.Length = 0 Then MsgBox(strLanguage_DatabaseMaintenance(7) & strDBDir, MsgBoxStyle.Information)
        Return Files
    End Function

    Private Sub btnClearAll_Click(sender As Object, e As EventArgs) Handles btnClearAll.Click
        Dim Files() As String = DatabaseFiles()
        If Files.Length = 0 OrElse MsgBox(strLanguage_DatabaseMaintenance(9), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        For Each strFile As String In Files
            IO.File.Delete(strFile)
        Next
        MsgBox(strLanguage_DatabaseMaintenance(8), MsgBoxStyle.Information)
    End Sub

    Private Sub btnClearSingleTable_Click(sender As Object, e As EventArgs) Handles btnClearSingleTable.Click
        Dim Files() As String = DatabaseFiles()
        If Files.Length = 0 Then Exit Sub
        ofdDatabaseFile.InitialDirectory = strDBDir
        ofdDatabaseFile.Title = strLanguage_DatabaseMaintenance(10)
        ofdDatabaseFile.FileName = ""
        If ofdDatabaseFile.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Only a file of the database folder is deleted, wherever the dialog was taken.
        Dim strFile As String = Files.FirstOrDefault(Function(f) IO.Path.GetFullPath(f) = IO.Path.GetFullPath(ofdDatabaseFile.FileName))
        If strFile Is Nothing Then Exit Sub
        IO.File.Delete(strFile)
        MsgBox(strLanguage_DatabaseMaintenance(8), MsgBoxStyle.Information)
    End Sub

    ''' <summary> There is no database engine to compact: this only reports on the folder. </summary>
    Private Sub btnCompactDB_Click(sender As Object, e As EventArgs) Handles btnCompactDB.Click
        If DatabaseFiles().Length > 0 Then MsgBox(strLanguage_DatabaseMaintenance(8), MsgBoxStyle.Information)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
