Imports System.IO
Imports System.Text

''' <summary>
''' File and folder helpers. Files are read and written as they stand: the cypher arguments are
''' accepted and hand the text on unchanged (no cypher is applied here).
''' </summary>
Module modFileDirectory
    ''' <summary> Reads a whole text file into Content and returns it. </summary>
    Public Function ReadFile(ByVal FilePath As String, ByRef Content As String, ByVal Mode As String, ByVal CypherLevel As Int32) As String
        Content = File.ReadAllText(FilePath)
        Return Content
    End Function

    ''' <summary> Reads a text file into Lines, index 0 being the first line, and returns them. </summary>
    Public Function ReadFile(ByVal FilePath As String, ByRef Lines As String(), ByVal Mode As String, ByVal isCyphered As Boolean, ByVal CypherLevel As Int32) As String()
        Lines = File.ReadAllLines(FilePath)
        Return Lines
    End Function

    ''' <summary> Reads a text file into a TextBox. </summary>
    Public Sub ReadFile(ByVal FilePath As String, ByRef Box As TextBox, ByVal Mode As String, ByVal isCyphered As Boolean, ByVal CypherLevel As Int32, ByVal Append As Boolean)
        Box.Lines = File.ReadAllLines(FilePath)
    End Sub

    ''' <summary> Creates or overwrites a text file. </summary>
    Public Sub WriteText(ByVal FilePath As String, ByVal Content As String, ByVal FileEncoding As Encoding, ByVal Mode As String,
                         ByVal isCyphered As Boolean, ByVal CypherLevel As Int32, ByVal isCompressed As Boolean, ByVal CompressionLevel As Int32)
        File.WriteAllText(FilePath, Content, FileEncoding)
    End Sub

    ''' <summary> Creates or overwrites a text file with one line per entry. </summary>
    Public Sub WriteText(ByVal FilePath As String, ByVal Lines As String(), ByVal FileEncoding As Encoding, ByVal Mode As String,
                         ByVal isCyphered As Boolean, ByVal CypherLevel As Int32, ByVal isCompressed As Boolean, ByVal CompressionLevel As Int32)
        File.WriteAllText(FilePath, String.Join(vbCrLf, Lines), FileEncoding)
    End Sub

    ''' <summary> Deletes a file, or a folder with its content, after waiting DelayMs milliseconds. </summary>
    Public Sub DelFileFolder(ByVal FilePath As String, ByVal Force As Boolean, ByVal DelayMs As Integer)
        If DelayMs > 0 Then Threading.Thread.Sleep(DelayMs)
        If File.Exists(FilePath) Then
            File.Delete(FilePath)
        ElseIf Directory.Exists(FilePath) Then
            Directory.Delete(FilePath, True)
        End If
    End Sub

    ''' <summary> The file name of a path, without its folders. </summary>
    Public Function GetFileNameAlone(ByVal FilePath As String) As String
        Return FilePath.Substring(FilePath.LastIndexOfAny({"\"c, "/"c}) + 1)
    End Function

    ''' <summary> The last folder name of a path; a bare name comes back unchanged. </summary>
    Public Function GetFolderNameAlone(ByVal FolderPath As String) As String
        Return GetFileNameAlone(FolderPath.TrimEnd("\"c, "/"c))
    End Function

    ''' <summary>
    ''' Expands %NAME% parts: environment variables first, then the names of the special folders
    ''' (for example %MyDocuments%).
    ''' </summary>
    Public Function doResolveWildNames(ByVal strPath As String, ByVal ShowErrors As Boolean) As String
        Dim strResult As String = Environment.ExpandEnvironmentVariables(strPath)
        For Each m As RegularExpressions.Match In RegularExpressions.Regex.Matches(strResult, "%(\w+)%")
            Dim Folder As Environment.SpecialFolder
            If [Enum].TryParse(m.Groups(1).Value, True, Folder) Then strResult = strResult.Replace(m.Value, Environment.GetFolderPath(Folder))
        Next
        Return strResult
    End Function

    ''' <summary>
    ''' A folder path without quotes and surrounding spaces, ending with a separator. A relative path
    ''' is taken from the program's folder.
    ''' </summary>
    Public Function doProperPathName(ByVal strPath As String) As String
        strPath = strPath.Trim.Trim(""""c)
        If strPath = "" Then Return ""
        If Not Path.IsPathRooted(strPath) AndAlso Not strPath Like "[A-Za-z]:*" Then strPath = My.Application.Info.DirectoryPath & "\" & strPath
        If Not strPath.EndsWith("\") AndAlso Not strPath.EndsWith("/") Then strPath &= "\"
        Return strPath
    End Function

    ''' <summary> A file path without quotes and surrounding spaces, made absolute. </summary>
    Public Function doProperFileName(ByVal strPath As String) As String
        strPath = strPath.Trim.Trim(""""c)
        If strPath = "" OrElse Path.IsPathRooted(strPath) OrElse strPath Like "[A-Za-z]:*" Then Return strPath
        Return Path.GetFullPath(strPath)
    End Function

    ''' <summary>
    ''' Writes a table as delimited text: a header row with the column names, then one line per
    ''' row. Each field is put between Qualifier (empty for none).
    ''' </summary>
    Public Sub Save_Datatable_To_csv(ByVal FilePath As String, ByVal dt As DataTable, ByVal WriteHeader As Boolean, ByVal Qualifier As String,
                                     ByVal Overwrite As Boolean, ByVal Delimiter As Char, ByVal TrimValues As Boolean)
        Dim sb As New StringBuilder
        If WriteHeader Then sb.AppendLine(String.Join(Delimiter, dt.Columns.Cast(Of DataColumn).Select(Function(c) Qualifier & c.ColumnName & Qualifier)))
        For Each row As DataRow In dt.Rows
            sb.AppendLine(String.Join(Delimiter, row.ItemArray.Select(Function(v) Qualifier & FieldText(v, TrimValues) & Qualifier)))
        Next
        If Not Overwrite AndAlso File.Exists(FilePath) Then Exit Sub
        File.WriteAllText(FilePath, sb.ToString, Encoding.UTF8)
    End Sub

    Private Function FieldText(ByVal Value As Object, ByVal TrimValue As Boolean) As String
        If TypeOf Value Is Double Then Return CDbl(Value).ToString("R", Globalization.CultureInfo.InvariantCulture)
        If IsDBNull(Value) Then Return ""
        Return If(TrimValue, Value.ToString.Trim, Value.ToString)
    End Function
End Module
