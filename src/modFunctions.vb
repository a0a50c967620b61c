' Connects the application to one embedded R engine held in Rdo, which RDotNet_Initialization
' finds, registers and starts; every other member that calls R needs that call to have succeeded
' first. The analysis routines bind .NET arrays in R as named symbols, source one or more script
' files from strFunctions through RSource, and read named result symbols back as doubles in a
' fixed order per function. RSource joins the scripts, applies search/replacement pairs, writes a
' numbered auxiliary file, sources it and deletes it. The paired permutation routine and the REC
' graph routines share module-level state: the pass counter, the cancel flag, the line-type index
' and the formatting scratch values.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Module modFunctions
    ''' <summary>
    ''' Character budget for showing a permuted value: the length of its integer part is subtracted
    ''' from 9 to give the decimal places. Example: 123.4 has ceiling 124, three characters, so it
    ''' is shown with 6 decimals.
    ''' </summary>
    Private Const SetValueLengthCorrection As Int32 = 9
    ''' <summary>
    ''' The one engine used by every member here; it stays Nothing until RDotNet_Initialization has
    ''' run Initialize without an exception.
    ''' </summary>
    Public Rdo As RDotNet.REngine

    Public isPermutating As Boolean = False
    ''' <summary>
    ''' Reset to False when PairedSamplesPermutation starts and set to True only when that run stops
    ''' on a cancellation request, so callers can tell a cancelled run from a finished one.
    ''' </summary>
    Public isCancelledPermutation As Boolean = False
    ''' <summary>
    ''' PermutationPass is public so the current pass can be read while a run is going. After a full run, the
    ''' For loop leaves it at T_Repetition + 1.
    ''' </summary>
    Public PermutationPass As Integer = 0

    ''' <summary>
    ''' One shared Random for all passes, so the swap decisions come from one sequence instead of
    ''' from new instances created close together, which can share a clock-based seed.
    ''' </summary>
    Private RandomClass As New Random

    'Line types used by the REC curves
    Private ltyLine() As Integer = {1, 2, 4, 6, 8}
    ''' <summary>
    ''' Position in ltyLine. Each reader wraps it to 0 once it reaches the array length, so the five
    ''' line types repeat in the same order for more than five data sets.
    ''' </summary>
    Private ltyLineIndex As Integer = 0

    ' Create a number correction for the values in order to be printed 
    Private DecimalPlaces1 As Integer 'Number of decimal places a number would be corrected before be printed
    Private DecimalPlaces2 As Integer 'Number of decimal places a number would be corrected before be printed

    ''' <summary>
    ''' These scratch values, like DecimalPlaces1 and DecimalPlaces2, are module-level, so two
    ''' permutation runs at the same time would overwrite each other.
    ''' </summary>
    Private CurrentValue1 As Double
    Private CurrentValue2 As Double

    'A function for sourcing a file with provision of a cypher level. 
    Public Sub RSource(ByVal FilePaths() As String, Optional ByVal CypherLevel As Int32 = -1, _
                       Optional ByVal lstReplace() As String = Nothing, _
                       Optional ByVal KillGraphsFirst As Boolean = False)
        ' The file is named strFunctions & "AuxiliaryFile" & a number, which is the pattern
        ' Clear_Aux_Files looks for when it removes files that were left behind.
        Dim rndAuxiliarySuffix As New System.Random   'Create an ID in order not to have collisions
        Dim strAuxiliary As String = strFunctions & "AuxiliaryFile" & rndAuxiliarySuffix.Next(0, MaxInteger)
        Dim sbScript As New System.Text.StringBuilder

        ' graphics.off() closes every open R graphics device, so a graph script opens a new device
        ' instead of drawing over the last plot.
        If KillGraphsFirst Then Rdo.Evaluate("graphics.off()")

        'With the cypher! It does not terminate
        For Each Str As String In FilePaths
            ' Each file is read whole through ReadFile at the given cypher level, and a blank line
            ' is added after it, so the last line of one script cannot join the first line of the
            ' next.
            sbScript.AppendLine(ReadFile(Str, "", "ReadToEnd", CypherLevel))
            sbScript.AppendLine()
        Next

        ' lstReplace is read in pairs, (search, replacement): element 0 is replaced by element 1,
        ' element 2 by element 3, and so on. The pairs work in order on the combined text, so a
        ' later pair also sees text that an earlier pair inserted. Example: {"{xlimBegin}", "0",
        ' "{xlimEnd}", "5"} fills both limits. Nothing or a one-element array skips this step.
        If lstReplace IsNot Nothing AndAlso lstReplace.Length > 1 Then
            For i As Int32 = 0 To lstReplace.Count - 1 Step 2
                ' StringBuilder.Replace changes every occurrence in all the joined files, not only
                ' the first one.
                sbScript.Replace(lstReplace(i), lstReplace(i + 1))
            Next
        End If

        'Replace the backslashes in order to work properly as there is a parser facility
        WriteText(strAuxiliary, sbScript.ToString, Encoding.Default, "Write", False, 1, False, 1)
        ' Inside an R string literal each backslash must be doubled, so C:\a\AuxiliaryFile7 is
        ' passed as "C:\\a\\AuxiliaryFile7". source() evaluates in R's global environment by
        ' default, so the functions and symbols the script defines can be reached by later
        ' Evaluate and GetSymbol calls.
        Rdo.Evaluate("source(""" & strAuxiliary.Replace("\", "\\") & """)")
        ' The file is deleted once source returns. If Evaluate throws, this line is not reached
        ' and the file stays until Clear_Aux_Files removes it.
        DelFileFolder(strAuxiliary, False, 100)
    End Sub

    'A function for sourcing a file with provision of a cypher level. 
    Public Sub RSource(ByVal FilePath As String, Optional ByVal CypherLevel As Int32 = -1, _
                       Optional ByVal strArReplace() As String = Nothing, _
                       Optional ByVal KillGraphsFirst As Boolean = False)
        ' The single-file overload takes the same steps on a String. Here the script is read
        ' before any graphics devices are closed.
        Dim strScript As String = ReadFile(FilePath, "", "ReadToEnd", CypherLevel)   'With the cypher! It does not terminate
        Dim rndAuxiliarySuffix As New System.Random        'Create an ID in order not to have collisions
        Dim strAuxiliary As String = strFunctions & "AuxiliaryFile" & rndAuxiliarySuffix.Next(0, MaxInteger)

        If KillGraphsFirst Then Rdo.Evaluate("graphics.off()")

        ' Same pair rule as the array overload. String.Replace returns a new string, so each pair
        ' is assigned back to strScript.
        If strArReplace IsNot Nothing AndAlso strArReplace.Length > 1 Then
            For i As Int32 = 0 To strArReplace.Count - 1 Step 2
                strScript = strScript.Replace(strArReplace(i), strArReplace(i + 1))
            Next
        End If

        WriteText(strAuxiliary, strScript, Encoding.Default, "Write", False, 1, False, 1)        'Replace the backslashes in order to work properly as there is a parser facility
        Rdo.Evaluate("source(""" & strAuxiliary.Replace("\", "\\") & """)")
        DelFileFolder(strAuxiliary, False, 100)
    End Sub

    ''' <summary>
    ''' Installs each named CRAN package not yet listed in "Downloaded Libraries.ini", then rewrites
    ''' that list one name per line. The list records that install.packages was called, not that the
    ''' package loads.
    ''' </summary>
    Sub DownloadRLibraries(ByVal LibraryNames() As String, Optional ByVal ForceDownload As Boolean = False)
        ' The list of installed package names is kept in strFunctions beside the R scripts.
        Dim strListPath As String = strFunctions & "Downloaded Libraries.ini"
        ' The lines read from the list become a List so that names installed in this call can be
        ' appended before it is written again.
        Dim lstDownloaded As List(Of String) = ReadFile(strListPath, New String() {}, "ReadToEnd", False, 1).ToList

        For Each Library As String In LibraryNames
            ' A package is installed only when ForceDownload is set or FindIndex returns -1 for
            ' it. With ForceDownload, names already on the list are added again, so the file can
            ' hold duplicates.
            If ForceDownload OrElse FindIndex(Library, lstDownloaded, False) = -1 Then
                ' Positionally, install.packages takes the package, then the library paths (here
                ' .libPaths()), then the repository URL. The package name goes into the R code
                ' without escaping.
                Rdo.Evaluate("install.packages(""" & Library & """,.libPaths(), ""http://cran.us.r-project.org"")")
                lstDownloaded.Add(Library)
            End If
        Next

        ' The whole list, old and new names, is written back joined by CRLF, replacing the
        ' previous file.
        WriteText(strListPath, ArrayBox(lstDownloaded, vbCrLf), System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
    End Sub

    ''' <summary>
    ''' Removes leftover RSource files from strFunctions. lstAuxNames is filled in the same order as
    ''' lstMain, so index i names the same file in both lists.
    ''' </summary>
    Public Sub Clear_Aux_Files()
        Dim lstMain As List(Of String) = Directory.GetFiles(strFunctions).ToList
        Dim lstAuxNames As New List(Of String)

        'Get just file names
        For Each str As String In lstMain
            lstAuxNames.Add(GetFileNameAlone(str))
        Next

        For i As Integer = 0 To lstAuxNames.Count - 1
            ' The match ignores case and needs a numeric remainder after "auxiliaryfile".
            ' "AuxiliaryString", which fncRECCurve writes, fails IsNumeric and is kept, and so
            ' does a bare "AuxiliaryFile" with an empty remainder.
            If lstAuxNames(i).ToLower.StartsWith("auxiliaryfile") AndAlso
                IsNumeric(lstAuxNames(i).Substring("auxiliaryfile".Length)) Then DelFileFolder(lstMain(i), True, 0)
        Next
    End Sub

    ''' <summary>
    ''' Copies an R numeric matrix into a .NET array indexed (row, column), the same indexing as the
    ''' R matrix. A matrix with zero rows or columns gives an array with a zero-length dimension.
    ''' </summary>
    Function MatrixToArArDouble(ByVal Matrix As RDotNet.NumericMatrix) As Double(,)
        Dim intC As Int32 = Matrix.ColumnCount
        Dim intR As Int32 = Matrix.RowCount
        Dim ArAr(intR - 1, intC - 1) As Double
        ' Passing the full row and column counts with all offsets at 0 copies the whole matrix
        ' into the array from its first cell.
        Matrix.CopyTo(ArAr, intR, intC, 0, 0, 0, 0)

        Return ArAr
    End Function

    ''' <summary>
    ''' Returns column Index over every row, top to bottom. Index must be below GetLength(1), or the
    ''' array access throws.
    ''' </summary>
    Function GetColumnFromArrayOfArray(Of T)(ByVal ArArVariable As T(,), ByVal Index As Int32) As List(Of T)
        Dim lstColumn As New List(Of T)

        For i As Int32 = 0 To ArArVariable.GetLength(0) - 1
            lstColumn.Add(ArArVariable(i, Index))
        Next

        Return lstColumn
    End Function

    ''' <summary>
    ''' Returns row Index over every column, left to right. Index must be below GetLength(0).
    ''' </summary>
    Function GetRowFromArrayOfArray(Of T)(ByVal ArArVariable As T(,), ByVal Index As Int32) As List(Of T)
        Dim lstRow As New List(Of T)

        For i As Int32 = 0 To ArArVariable.GetLength(1) - 1
            lstRow.Add(ArArVariable(Index, i))
        Next

        Return lstRow
    End Function

    ''' <summary>
    ''' Builds an R matrix from the array and binds it in R under MatrixName, so later scripts can
    ''' use it by that name. Column names pass through the temporary R symbol tmpColNames. R's
    ''' colnames assignment fails unless their count equals the column count.
    ''' </summary>
    Function ArArDoubleToMatrix(ByVal ArArDouble As Double(,), _
                                Optional ByVal MatrixName As String = "tmpMatrix", _
                                Optional ByVal ColumnNames As List(Of String) = Nothing) As RDotNet.NumericMatrix
        Dim rMatrix As RDotNet.NumericMatrix = Rdo.CreateNumericMatrix(ArArDouble)
        Rdo.SetSymbol(MatrixName, rMatrix)

        If ColumnNames IsNot Nothing Then
            Rdo.SetSymbol("tmpColNames", Rdo.CreateCharacterVector(ColumnNames.ToArray))
            Rdo.Evaluate("colnames (" & MatrixName & ") = tmpColNames")
        End If

        Return rMatrix
    End Function

    ''' <summary>
    ''' Copies the chosen DataTable columns into a rows-by-columns array, where column j holds
    ''' DataTable column ColumnIndices(j). When ColumnNames is given, names are appended to it in
    ''' the same order, without clearing it first.
    ''' </summary>
    Public Function datatableColumnsToArArDouble(ByVal dtVariables As DataTable, ByVal ColumnIndices As List(Of Int32), Optional ByRef ColumnNames As List(Of String) = Nothing) As Double(,)
        Dim ArArErrors(dtVariables.Rows.Count - 1, ColumnIndices.Count - 1) As Double

        For intColumn As Int32 = 0 To ColumnIndices.Count - 1
            If ColumnNames IsNot Nothing Then ColumnNames.Add(dtVariables.Columns(ColumnIndices(intColumn)).ColumnName)

            For intRow As Int32 = 0 To dtVariables.Rows.Count - 1
                ' At the first Nothing or DBNull cell in a column, the rest of that column is
                ' skipped and keeps the array default of 0. Example: cells 2, DBNull, 5 become 2,
                ' 0, 0.
                If dtVariables.Rows(intRow)(ColumnIndices(intColumn)) Is Nothing OrElse _
                    IsDBNull(dtVariables.Rows(intRow)(ColumnIndices(intColumn))) Then Exit For

                ' The cell value is converted to Double by VB's implicit conversion, so a cell
                ' that cannot convert throws InvalidCastException.
                ArArErrors(intRow, intColumn) = dtVariables.Rows(intRow)(ColumnIndices(intColumn))
            Next
        Next

        Return ArArErrors
    End Function

    ''' <summary> Text with its backslashes and quotes escaped, to stand between quotes in R code. </summary>
    Private Function EscapeForRString(ByVal Text As String) As String
        ' Backslashes are escaped before quotes. Otherwise the backslash added in front of each
        ' quote would be doubled again. Example: a"b\c becomes a\"b\\c.
        Return Text.Replace("\", "\\").Replace("""", "\""")
    End Function

    ''' <summary>
    ''' Finds R.dll for the running architecture and registers it under HKLM\Software\R-core only
    ''' when it had to search (a failed registry write is passed over). It then adds its folder to
    ''' PATH and starts the engine; once Rdo is set, later calls skip all of this. It returns False
    ''' if the user cancels the folder prompt or anything else throws.
    ''' </summary>
    Public Function RDotNet_Initialization() As Boolean
        Try
            If Rdo Is Nothing Then
                Dim strArchitecture As String

                ' ProgramArchitecture 32 picks the i386 folder under R's bin, and any other value
                ' picks x64, so the R.dll that is loaded matches the process bitness.
                If ProgramArchitecture = 32 Then
                    strArchitecture = "i386"
                Else
                    strArchitecture = "x64"
                End If

                ' PATH is read before any change. The R folder is appended to it just before the
                ' engine starts. SetEnvironmentVariable with no target changes only this process's
                ' PATH.
                Dim strPATH As String = Environment.GetEnvironmentVariable("PATH")
                Dim strRHome As String = ""

                'Get registry env. variables
                Try
                    ' Registry.GetValue returns Nothing when the key is missing, and ToString then
                    ' throws; the Catch leaves strRHome as "". When only the value is missing, the
                    ' default "" comes back.
                    strRHome = Registry.GetValue("HKEY_LOCAL_MACHINE\Software\R-core\R", "InstallPath", "").ToString
                Catch ex As Exception
                End Try


                ' The saved RDirectory is used only when it exists and equals the registry
                ' InstallPath plus \bin\ and the architecture, compared without case after the
                ' paths are normalised. Example: InstallPath C:\R\Rx with x64 matches the setting
                ' C:\R\Rx\bin\x64.
                If My.Settings.RDirectory <> String.Empty AndAlso IO.Directory.Exists(doProperPathName(doResolveWildNames(My.Settings.RDirectory, False))) AndAlso
                    doProperPathName(doResolveWildNames(strRHome & "\bin\" & strArchitecture, False)).ToLower = doProperPathName(doResolveWildNames(My.Settings.RDirectory, False)).ToLower Then
                    strRHome = My.Settings.RDirectory
                Else
                    ' Otherwise the registry InstallPath is used when its bin folder for this
                    ' architecture holds R.dll. This branch writes no settings and no registry
                    ' keys.
                    If strRHome <> "" AndAlso IO.File.Exists(doProperFileName(doResolveWildNames(strRHome & "\bin\" & strArchitecture & "\R.dll", False))) Then
                        strRHome = strRHome & "\bin\" & strArchitecture
                    Else
                        'Check in other locations
                        strRHome = ""

                        ' The parent folders are tried in this order. Only the first one that
                        ' exists is listed, and each of its subfolders is taken as an
                        ' installation.
                        Dim strArPossiblePaths() As String = {"%ProgramFiles%\R\", "C:\Progs\R", "C:\Program Files\R\", "C:\Program Files (x86)\R\"}
                        Dim strArRVersions() As String = {}

                        For Each str As String In strArPossiblePaths
                            If IO.Directory.Exists(doProperPathName(doResolveWildNames(str, False))) Then
                                strArRVersions = IO.Directory.GetDirectories(doProperPathName(doResolveWildNames(str, False)))
                                Exit For
                            End If
                        Next

                        Dim strRTmpHome As String = ""
                        Dim RDLLFile As String = ""
                        Dim RInstPath As String = ""

                        Dim currRVersion As String = ""

                        If strArRVersions.Length > 0 Then
                            ' The installation used is whichever subfolder GetDirectories lists
                            ' last, and its bin folder for this architecture must hold R.dll.
                            strRTmpHome = strArRVersions(strArRVersions.Length - 1) & "\bin\" & strArchitecture
                            If IO.File.Exists(strRTmpHome & "\R.dll") Then
                                RDLLFile = strRTmpHome & "\R.dll"
                                RInstPath = strArRVersions(strArRVersions.Length - 1)

                                ' The version text is the installation folder's name with every
                                ' "R", "r" and "-" removed. Example: "R-base" gives "base". It
                                ' becomes a registry subkey name below.
                                currRVersion = GetFolderNameAlone(RInstPath).Replace("R", "").Replace("r", "").Replace("-", "")
                            End If
                        End If

                        If IO.File.Exists(RDLLFile) Then
                            strRHome = strRTmpHome
                        Else
                            Dim dlgFinder As New FolderBrowserDialog

                            ' The prompt repeats until the chosen folder leads to an R.dll. Cancel
                            ' returns False at once, with nothing saved and Rdo still Nothing.
                            While strRHome = ""
                                dlgFinder.SelectedPath = ""
                                MsgBox(strModLanguage(55), vbInformation)

                                If dlgFinder.ShowDialog = DialogResult.Cancel Then Return False

                                strRTmpHome = dlgFinder.SelectedPath

                                ' Three selections are accepted: the installation root
                                ' (bin\arch\R.dll), its bin folder (arch\R.dll), or the
                                ' architecture folder itself (R.dll). In each case RInstPath is
                                ' walked back up to the root, and strRHome ends at the
                                ' architecture folder, which is saved as RDirectory.
                                If IO.File.Exists(strRTmpHome & "\bin\" & strArchitecture & "\R.dll") Then
                                    RInstPath = strRTmpHome
                                    currRVersion = GetFolderNameAlone(RInstPath).Replace("R", "").Replace("r", "").Replace("-", "")
                                    strRTmpHome = strRTmpHome & "\bin\" & strArchitecture
                                    strRHome = strRTmpHome
                                    My.Settings.RDirectory = strRHome
                                    My.Settings.Save()
                                ElseIf IO.File.Exists(strRTmpHome & "\" & strArchitecture & "\R.dll") Then
                                    RInstPath = Directory.GetParent(strRTmpHome).FullName
                                    currRVersion = GetFolderNameAlone(RInstPath).Replace("R", "").Replace("r", "").Replace("-", "")
                                    strRTmpHome = strRTmpHome & "\" & strArchitecture
                                    strRHome = strRTmpHome
                                    My.Settings.RDirectory = strRHome
                                    My.Settings.Save()
                                ElseIf IO.File.Exists(strRTmpHome & "\R.dll") Then
                                    RInstPath = Directory.GetParent(strRTmpHome).Parent.FullName
                                    currRVersion = GetFolderNameAlone(RInstPath).Replace("R", "").Replace("r", "").Replace("-", "")
                                    strRHome = strRTmpHome
                                    My.Settings.RDirectory = strRHome
                                    My.Settings.Save()
                                End If
                            End While
                            RDLLFile = strRTmpHome & "\R.dll"
                        End If

                        'Set to the registry
                        Try : Registry.LocalMachine.DeleteSubKeyTree("Software\R-core") : Catch ex As Exception : End Try

                        ' Without the rights to write the machine hive, R still starts from the
                        ' folder found above.
                        Try
                            ' The R-core tree has just been deleted, so no subkeys for other
                            ' versions remain. Both R and R64 then get the same Current Version
                            ' and InstallPath, each with a subkey for the version holding the
                            ' InstallPath again.
                            Registry.LocalMachine.CreateSubKey("Software\R-core")
                            Registry.LocalMachine.CreateSubKey("Software\R-core\R")
                            Registry.LocalMachine.OpenSubKey("Software\R-core\R", True).SetValue("Current Version", currRVersion, RegistryValueKind.String)
                            Registry.LocalMachine.OpenSubKey("Software\R-core\R", True).SetValue("InstallPath", RInstPath, RegistryValueKind.String)

                            Registry.LocalMachine.CreateSubKey("Software\R-core\R\" & currRVersion)
                            Registry.LocalMachine.OpenSubKey("Software\R-core\R\" & currRVersion, True).SetValue("InstallPath", RInstPath, RegistryValueKind.String)

                            Registry.LocalMachine.CreateSubKey("Software\R-core\R64")
                            Registry.LocalMachine.OpenSubKey("Software\R-core\R64", True).SetValue("Current Version", currRVersion, RegistryValueKind.String)
                            Registry.LocalMachine.OpenSubKey("Software\R-core\R64", True).SetValue("InstallPath", RInstPath, RegistryValueKind.String)

                            Registry.LocalMachine.CreateSubKey("Software\R-core\R64\" & currRVersion)
                            Registry.LocalMachine.OpenSubKey("Software\R-core\R64\" & currRVersion, True).SetValue("InstallPath", RInstPath, RegistryValueKind.String)
                        Catch ex As Exception
                        End Try
                    End If
                End If

                'Set the environment variable
                Environment.SetEnvironmentVariable("PATH", strPATH & IO.Path.PathSeparator & strRHome)

                ' Rdo is assigned only once Initialize has run, so a failed start is tried again on
                ' the next call.
                Dim Engine As RDotNet.REngine = RDotNet.REngine.CreateInstance("RDotNet")
                Engine.Initialize()
                Rdo = Engine
            End If

            ' Settings are saved on every successful call, including calls where Rdo already
            ' existed.
            My.Settings.Save()
            Return True
        Catch ex As Exception
            ' Any exception, including one from Initialize, gives False. Rdo is not assigned, so
            ' the next call tries again.
            Return False
        End Try
    End Function

#Region "Permutation of Errors"
    ''' <summary>
    ''' Runs T_Repetition random paired permutations of two error sets taken from f_DataSet(0). In
    ''' each pass, every pair i is swapped between the sets with probability one half, and the swap
    ''' is stored in G_PermutationIndices(i, pass). The permuted vectors are bound in R, and the
    ''' two-sample ks.test statistic is stored in MaximumVerticalDeviation(pass). pValueRecNumerator
    ''' counts the passes whose statistic is at least MaxVerticalDevMainSample. f_DataSet needs
    ''' T_Repetition + 1 outer entries, each with room for two arrays, and n_NumberOfErrors must not
    ''' exceed either set's length.
    ''' </summary>
    Public Sub PairedSamplesPermutation(ByVal frm As frmPermutation, ByVal FirstSetIndex As Int32, ByVal SecondSetIndex As Int32, ByRef f_DataSet()()() As Double, ByVal T_Repetition As Int32, _
                                        ByVal n_NumberOfErrors As Int32, ByRef MaximumVerticalDeviation() As Double, _
                                        ByRef pValueRecNumerator As Double, ByVal MaxVerticalDevMainSample As Double, _
                                        ByRef txtf_Permuted As TextBox, ByRef strMaxVerticalDev As String, ByVal DatasetNames() As String, ByRef G_PermutationIndices(,) As Boolean)
        Dim dblSwap As Double
        Dim strAR As String()

        isCancelledPermutation = False
        txtf_Permuted.Text = ""
        ' Both arrays get T_Repetition + 1 slots, so pass numbers 1 to T_Repetition index them
        ' directly. Slot 0 is not written by this routine.
        ReDim G_PermutationIndices(n_NumberOfErrors - 1, T_Repetition)
        ReDim MaximumVerticalDeviation(T_Repetition)
        pValueRecNumerator = 0
        strMaxVerticalDev = ""

        'For each permutation (set to minimun 1000)
        For PermutationPass = 1 To T_Repetition
            ' Cancellation is checked once per pass. On cancel, the passes already done stay in
            ' the arrays and in R, and the final trimming of the text is skipped.
            If Not frm.bwPermutation.CancellationPending Then
                frm.SetPBPermutationValue(CInt(CDec((PermutationPass + 1) / (T_Repetition + 1)) * 100) + 1)

                ' One header line with the two data set names, then one line per error.
                ReDim strAR(n_NumberOfErrors)
                strAR(0) = vbTab & DatasetNames(FirstSetIndex) & vbTab & vbTab & DatasetNames(SecondSetIndex)

                ' Each pass works on clones, so the swaps never change the original values in
                ' f_DataSet(0), and every pass starts from the unpermuted pairs.
                f_DataSet(PermutationPass)(0) = CType(f_DataSet(0)(FirstSetIndex).Clone, Double())
                f_DataSet(PermutationPass)(1) = CType(f_DataSet(0)(SecondSetIndex).Clone, Double())

                For i As Int32 = 0 To n_NumberOfErrors - 1
                    ' Next(2) returns 0 or 1 with equal chance. A 1 swaps element i between the
                    ' two sets and is recorded as True.
                    If RandomClass.Next(2) = 0 Then
                        G_PermutationIndices(i, PermutationPass) = False
                    Else
                        G_PermutationIndices(i, PermutationPass) = True

                        dblSwap = f_DataSet(PermutationPass)(0)(i)
                        f_DataSet(PermutationPass)(0)(i) = f_DataSet(PermutationPass)(1)(i)
                        f_DataSet(PermutationPass)(1)(i) = dblSwap
                    End If

                    ' The decimal places are chosen so that the integer part and the decimals
                    ' total 9 characters. Positive values use Ceiling. Others use Floor, whose
                    ' text includes the minus sign. Examples: 45.2 gives "46", so 7 decimals. -3.5
                    ' gives "-4", also 7 decimals. 123456789.5 gives 123456790, nine characters,
                    ' so 0 decimals.
                    CurrentValue1 = f_DataSet(PermutationPass)(0)(i)
                    If CurrentValue1 > 0 Then
                        If Math.Ceiling(CurrentValue1).ToString.Length < SetValueLengthCorrection Then
                            DecimalPlaces1 = SetValueLengthCorrection - (Math.Ceiling(CurrentValue1).ToString.Length)
                        Else
                            DecimalPlaces1 = 0
                        End If
                    Else
                        If Math.Floor(CurrentValue1).ToString.Length < SetValueLengthCorrection Then
                            DecimalPlaces1 = SetValueLengthCorrection - (Math.Floor(CurrentValue1).ToString.Length)
                        Else
                            DecimalPlaces1 = 0
                        End If
                    End If

                    ' The second set's value is sized by the same rule into DecimalPlaces2.
                    CurrentValue2 = f_DataSet(PermutationPass)(1)(i)
                    If CurrentValue2 > 0 Then
                        If Math.Ceiling(CurrentValue2).ToString.Length < SetValueLengthCorrection Then
                            DecimalPlaces2 = SetValueLengthCorrection - (Math.Ceiling(CurrentValue2).ToString.Length)
                        Else
                            DecimalPlaces2 = 0
                        End If
                    Else
                        If Math.Floor(CurrentValue2).ToString.Length < SetValueLengthCorrection Then
                            DecimalPlaces2 = SetValueLengthCorrection - (Math.Floor(CurrentValue2).ToString.Length)
                        Else
                            DecimalPlaces2 = 0
                        End If
                    End If

                    'Transform to text for the displaying
                    strAR(i + 1) = (i + 1) & ")" & vbTab & String.Format("{0:n" & DecimalPlaces1 & "}", CurrentValue1) & _
                                   vbTab & _
                                   String.Format("{0:n" & DecimalPlaces2 & "}", CurrentValue2)
                Next

                ' The names carry the pass number, so every pass's vectors stay in R afterwards.
                ' Pass 3, for example, gives Permutation3Set1 and Permutation3Set2, the symbols
                ' the replicate REC graph draws.
                Rdo.SetSymbol("Permutation" & PermutationPass & "Set1", New RDotNet.NumericVector(Rdo, f_DataSet(PermutationPass)(0)))
                Rdo.SetSymbol("Permutation" & PermutationPass & "Set2", New RDotNet.NumericVector(Rdo, f_DataSet(PermutationPass)(1)))

                ' For two samples, ks.test's statistic is the largest vertical distance between
                ' their empirical distribution functions. FirstOrDefault gives 0 if the result is
                ' empty.
                MaximumVerticalDeviation(PermutationPass) = Rdo.Evaluate("ks.test(Permutation" & PermutationPass & "Set1, Permutation" & PermutationPass & _
                                                              "Set2)$statistic").AsNumeric.FirstOrDefault
                strMaxVerticalDev = strMaxVerticalDev & "  " & MaximumVerticalDeviation(PermutationPass)

                ' The comparison is >=, so a pass that ties the original sample's deviation also
                ' counts toward the numerator.
                If MaximumVerticalDeviation(PermutationPass) >= MaxVerticalDevMainSample Then pValueRecNumerator += 1

                ' Only when ShowWorkSpaceText is set is each pass's table of permuted values
                ' appended to txtf_Permuted.
                If ShowWorkSpaceText Then
                    'Print the current permutation
                    Dim tmpText As New TextBox
                    ' A temporary TextBox joins the strAR lines with line breaks through its Lines
                    ' and Text properties.
                    tmpText.Lines = strAR

                    With txtf_Permuted
                        ' Each block starts with a blank line, a label and the pass number. The
                        ' pass number goes through Zero_A_String with the digit count of
                        ' T_Repetition.
                        .Text = .Text & vbNewLine & vbNewLine & frm.strLanguage_Permutation(71) & _
                                Zero_A_String(PermutationPass.ToString, T_Repetition.ToString.Length, -1) & _
                                vbNewLine & tmpText.Text
                    End With
                End If
            Else
                isCancelledPermutation = True
                Exit Sub
            End If

        Next

        'The start of the string should not have an empty line nor a vbTab
        If ShowWorkSpaceText Then txtf_Permuted.Text = txtf_Permuted.Text.Substring(4)

    End Sub
#End Region

    ''' <summary>
    ''' Sources the permutation distribution graph script at cypher level 2, after closing open
    ''' graphics devices.
    ''' </summary>
    Public Sub fncPermutationDistribution()
        RSource(strFunctions & "[Graph] Permutation Distribution.txt", 2, , True)
    End Sub

    ''' <summary>
    ''' Builds an R function and a plot script from text fragments in a folder named after
    ''' mniRecCurve, with one parameter, sorted vector, line and legend entry per data set. It
    ''' sources the function, asks for the y label and x limits, then sources the plot. The menu
    ''' item is disabled while this runs.
    ''' </summary>
    Public Sub fncRECCurve(ByVal frm As frmPermutation)
        Dim strARFunction(3) As String      'A string array for saving every block level that is needed for preparing the function
        Dim strARGraph(3) As String
        Dim strTemp As String = String.Empty

        ' The per-set plot lines start at the second entry of ltyLine. The index is reset to 0
        ' before the legend.
        ltyLineIndex = 1

        With frm
            .mniRecCurve.Enabled = False        'Disable the menu
            ' ReadFile fills each fragment string through its argument at cypher level 2.
            ReadFile(strFunctions & .mniRecCurve.Name & "\[Function] Header.txt", strARFunction(0), "ReadToEnd", 2)

            'Write the data sent
            For i As Int32 = 0 To .DatasetLength - 1
                ' Adds one parameter per set. The trailing comma is then replaced by "){", giving
                ' for example DataSet1,DataSet2){ for two sets.
                strARFunction(0) &= "DataSet" & (i + 1) & ","
            Next

            'Remove extra signs that are needed for writting a function
            strARFunction(0) = strARFunction(0).Substring(0, strARFunction(0).Length - 1) & "){"

            ReadFile(strFunctions & .mniRecCurve.Name & "\[Function] Main Body.txt", strARFunction(1), "ReadToEnd", 2)

            'Modify every data set in order to be sorted
            For i As Int32 = 0 To .DatasetLength - 1
                ' Each set gets a sorted copy with 0 placed first, for example Errors1Sorted <-
                ' c(0,sort(DataSet1)).
                strARFunction(1) &= vbNewLine & vbTab & "Errors" & (i + 1) & "Sorted <- c(0,sort(DataSet" & (i + 1) & "))"
            Next

            ReadFile(strFunctions & .mniRecCurve.Name & "\[Function] Result.txt", strARFunction(2), "ReadToEnd", 2)
            For i As Int32 = 0 To .DatasetLength - 1
                ' The sorted vectors are listed, then the trailing ", " is cut and "))" appended,
                ' for example Errors1Sorted, Errors2Sorted)).
                strARFunction(2) &= "Errors" & (i + 1) & "Sorted, "
            Next

            'Remove extra signs that are needed for writting a function
            strARFunction(2) = strARFunction(2).Substring(0, strARFunction(2).Length - 2) & "))"

            ' The four fragments are joined by ArrayBox into AuxiliaryString. RSource then reads
            ' it with the default cypher level and sources it after closing graphics devices.
            ReadFile(strFunctions & .mniRecCurve.Name & "\[Function] Ending.txt", strARFunction(3), "ReadToEnd", 2)

            'Write the String in order to source successfully
            WriteText(strFunctions & "AuxiliaryString", ArrayBox(False, "", 1, False, strARFunction, False, vbTab), System.Text.Encoding.Default, "Write", False, 1, False, 1)

            'Source
            RSource(strFunctions & "AuxiliaryString", , , True)

            '====================================================
            'Graph It On A Specific Manner
            '====================================================

            ReadFile(strFunctions & .mniRecCurve.Name & "\[Graph] Header Begining.txt", strARGraph(0), "ReadToEnd", 2)

            For i As Int32 = 0 To .DatasetLength - 1
                ' The graph header lists Set1, Set2 and so on. The trailing ", " is cut before the
                ' header ending is appended.
                strARGraph(0) &= "Set" & (i + 1) & ", "
            Next

            strARGraph(0) = strARGraph(0).Substring(0, strARGraph(0).Length - 2)

            ReadFile(strFunctions & .mniRecCurve.Name & "\[Graph] Header Ending.txt", strTemp, "ReadToEnd", 2)
            strARGraph(0) &= strTemp

            ReadFile(strFunctions & .mniRecCurve.Name & "\[Graph] Plot Begining.txt", strARGraph(1), "ReadToEnd", 2)
            Dim strYLab As String = String.Empty

            ' The y label is asked first and the x limits only if it was accepted. If either
            ' prompt is declined, nothing is plotted, although the function has already been
            ' sourced.
            If TypeBox(.strLanguage_Permutation(84), strYLab, False, RemMniHotLetter(.mniPredictionModels), False, True, -1, -1, False, False, False, 0, 0, True) Then
                Dim xlimBegin As Decimal
                Dim xlimEnd As Decimal

                If TypeBox(.strLanguage_Permutation(97), xlimBegin, xlimEnd, False, RemMniHotLetter(.mniPredictionModels), -1, -1, 0, 0, True) Then

                    ' Every occurrence of each placeholder is replaced: the y label and the two
                    ' limits as their ToString text.
                    strARGraph(1) = strARGraph(1).Replace(("{Filled_By_User}"), strYLab)
                    strARGraph(1) = strARGraph(1).Replace(("{Used_Defined1}"), xlimBegin.ToString)
                    strARGraph(1) = strARGraph(1).Replace(("{Used_Defined2}"), xlimEnd.ToString)

                    ReadFile(strFunctions & .mniRecCurve.Name & "\[Graph] Plot Ending.txt", strTemp, "ReadToEnd", 2)

                    'For each data set set the color and the gray level
                    For i As Int32 = 1 To .DatasetLength - 1
                        ' Only sets from the second onward get a copy of the plot ending, with
                        ' {i+3} replaced by i + 2 and {Odd_Nums} by the next line type. Example
                        ' with three sets: set 2 gets "3" and lty 2, set 3 gets "4" and lty 4.
                        If ltyLineIndex >= ltyLine.Length Then ltyLineIndex = 0
                        strARGraph(2) &= strTemp.Replace("{i+3}", (i + 2).ToString).Replace("{Odd_Nums}", ltyLine(ltyLineIndex))

                        ltyLineIndex += 1
                    Next

                    ' With the index back at 0, the legend's line types run 1, 2, 4, 6, 8 in set
                    ' order, so sets 2 and after match the line types used above.
                    ltyLineIndex = 0
                    ReadFile(strFunctions & .mniRecCurve.Name & "\[Graph] Footer Begining.txt", strARGraph(3), "ReadToEnd", 2)
                    'Correct the Legend format and appearance
                    For i As Int32 = 0 To .DatasetLength - 1
                        ' Legend entries follow DatasetNames order, each written as an R string with its
                        ' backslashes and quotes escaped.
                        strARGraph(3) &= """" & EscapeForRString(frm.DatasetNames(i)) & """, "
                    Next

                    strARGraph(3) = strARGraph(3).Substring(0, strARGraph(3).Length - 2)

                    ReadFile(strFunctions & .mniRecCurve.Name & "\[Graph] Footer lty.txt", strTemp, "ReadToEnd", 2)
                    strARGraph(3) &= strTemp

                    For i As Int32 = 0 To .DatasetLength - 1
                        If ltyLineIndex >= ltyLine.Length Then ltyLineIndex = 0
                        ' The line types are listed per set, for example 1,2,4 for three sets once
                        ' the trailing comma is cut.
                        strARGraph(3) &= ltyLine(ltyLineIndex) & ","

                        ltyLineIndex += 1
                    Next

                    strARGraph(3) = strARGraph(3).Substring(0, strARGraph(3).Length - 1)

                    ReadFile(strFunctions & .mniRecCurve.Name & "\[Graph] Footer lwd.txt", strTemp, "ReadToEnd", 2)
                    strARGraph(3) &= strTemp

                    For i As Int32 = 0 To .DatasetLength - 1
                        ' Every set gets line width 3, for example 3,3,3 then "))" for three sets.
                        strARGraph(3) &= "3,"
                    Next

                    strARGraph(3) = strARGraph(3).Substring(0, strARGraph(3).Length - 1) & "))"

                    ' This script is sourced directly with Evaluate, not through RSource, so no
                    ' cypher level is passed, no placeholders are replaced and the open plot
                    ' device is not closed first.
                    WriteText(strFunctions & "AuxiliaryString", ArrayBox(False, "", 1, False, strARGraph, False, vbTab), System.Text.Encoding.Default, "Write", False, 1, False, 1)
                    Rdo.Evaluate("source(""" & (strFunctions & "AuxiliaryString").Replace("\", "\\") & """)")
                    DelFileFolder(strFunctions & "AuxiliaryString", False, 400)
                End If
            End If

            .mniRecCurve.Enabled = True 'Enable the menu
        End With

    End Sub

    ''' <summary>
    ''' Draws the REC curves of the permuted replicates (Permutation1Set1 ... in R) behind the REC
    ''' curves of the two data sets. The label and limits are asked as in fncRECCurve.
    ''' </summary>
    Public Sub RecReplicates(ByVal frm As frmPermutation)
        Try
            With frm
                .mniRecReplicates.Enabled = False        'Disable the menu
                Dim strYLab As String = String.Empty

                If TypeBox(.strLanguage_Permutation(84), strYLab, False, RemMniHotLetter(.mniPredictionModels), False, True, -1, -1, False, False, False, 0, 0, True) Then
                    Dim xlimBegin As Decimal
                    Dim xlimEnd As Decimal

                    If TypeBox(.strLanguage_Permutation(97), xlimBegin, xlimEnd, False, RemMniHotLetter(.mniPredictionModels), -1, -1, 0, 0, True) Then
                        ' Only DatasetNames(0) and DatasetNames(1) are used, escaped for R
                        ' strings. The y label and the limits are inserted as entered.
                        RSource(strFunctions & "[Graph] Rec Replicates.txt", 2, _
                                {"{YLab}", strYLab, "{xLimBegin}", xlimBegin.ToString, "{xLimEnd}", xlimEnd.ToString, _
                                 "{Name1}", EscapeForRString(.DatasetNames(0)), "{Name2}", EscapeForRString(.DatasetNames(1))}, True)
                    End If
                End If

                .mniRecReplicates.Enabled = True 'Enable the menu
            End With
        Catch ex As Exception
            ' On any exception the menu item is enabled again and the exception goes to
            ' CreateCrashFile.
            frm.mniRecReplicates.Enabled = True
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the REC curve of every data set with its area over the curve (AOC) in the legend,
    ''' through the functions of "[Function] REC Curve for AOC.txt".
    ''' </summary>
    Public Sub RecAocCurves(ByVal frm As frmPermutation)
        Try
            With frm
                .mniAOCRECCurve.Enabled = False        'Disable the menu
                Dim strYLab As String = String.Empty

                If TypeBox(.strLanguage_Permutation(84), strYLab, False, RemMniHotLetter(.mniPredictionModels), False, True, -1, -1, False, False, False, 0, 0, True) Then
                    Dim xlimBegin As Decimal
                    Dim xlimEnd As Decimal

                    If TypeBox(.strLanguage_Permutation(97), xlimBegin, xlimEnd, False, RemMniHotLetter(.mniPredictionModels), -1, -1, 0, 0, True) Then
                        Dim strSets As String = String.Empty
                        Dim strNames As String = String.Empty

                        'Set1, Set2, ... and "name1", "name2", ... in DatasetNames order
                        For i As Int32 = 0 To .DatasetLength - 1
                            ' With sets named A and B this gives "Set1, Set2" and "\"A\", \"B\""
                            ' once the trailing ", " is cut by Substring below. At least one set
                            ' is needed for that cut.
                            strSets &= "Set" & (i + 1) & ", "
                            strNames &= """" & EscapeForRString(.DatasetNames(i)) & """, "
                        Next

                        RSource(strFunctions & "[Graph] AOC Rec Curve.txt", 2, _
                                {"{Sets}", strSets.Substring(0, strSets.Length - 2), "{Names}", strNames.Substring(0, strNames.Length - 2), _
                                 "{YLab}", strYLab, "{xLimBegin}", xlimBegin.ToString, "{xLimEnd}", xlimEnd.ToString}, True)
                    End If
                End If

                .mniAOCRECCurve.Enabled = True 'Enable the menu
            End With
        Catch ex As Exception
            frm.mniAOCRECCurve.Enabled = True
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub


#Region "Estimation of local errors"

    ''' <summary>
    ''' Binds the values as ActualEffort, sources the mean model script, and calls MeanModelFunction
    ''' on them. An R assignment returns the assigned value, so the result is also left in R as
    ''' ActualEffortResult.
    ''' </summary>
    Function R_Func_EstimateEffort(ByVal dblActualEffort() As Double) As Double()
        'Expressing the vectors 
        Dim ActualEffort As RDotNet.NumericVector = Rdo.CreateNumericVector(dblActualEffort)

        'Sourcing R files in order to prepare functions for MMRE calculation
        RSource(strFunctions & "Mean Model\Mean.Model.Function")

        Rdo.SetSymbol("ActualEffort", ActualEffort)
        Dim rResult As RDotNet.SymbolicExpression = Rdo.Evaluate("ActualEffortResult <- MeanModelFunction(ActualEffort)")

        R_Func_EstimateEffort = rResult.AsNumeric.ToArray
    End Function

    ''' <summary>
    ''' ActualEffort is bound once and the script defines CompMRE. For each prediction list i,
    ''' PredictionNo{i} is bound, CompMRE is applied, and the result is kept both in the returned
    ''' list at index i and in R as MRE{i}. The other local-error functions reuse the names
    ''' ActualEffort and PredictionNo{i}, so each call overwrites the values bound by the one
    ''' before.
    ''' </summary>
    Public Function R_Func_MRE(ByVal dblActualEffort() As Double, ByVal Predictions As List(Of List(Of Double))) As List(Of Double())
        Dim lstArDblMRE As New List(Of Double())

        'Expressing the vectors 
        Dim ActualEffort As RDotNet.NumericVector = Rdo.CreateNumericVector(dblActualEffort)

        Rdo.SetSymbol("ActualEffort", ActualEffort)

        'Sourcing R files in order to prepare functions for MRE calculation
        RSource(strFunctions & "Local Errors\[Function] MRE.R")

        For i As Int32 = 0 To Predictions.Count - 1
            Dim PredictionsNo As RDotNet.NumericVector = Rdo.CreateNumericVector(Predictions(i))
            Rdo.SetSymbol("PredictionNo" & i, PredictionsNo)

            'Get the result of the calculation
            lstArDblMRE.Add(Rdo.Evaluate("MRE" & i & " <- CompMRE(ActualEffort, PredictionNo" & i & ")").AsNumeric.ToArray)
        Next

        R_Func_MRE = lstArDblMRE
    End Function

    ''' <summary>
    ''' Same steps as R_Func_MRE with the MER script and CompMER. Result i is also left in R as
    ''' MER{i}.
    ''' </summary>
    Public Function R_Func_MER(ByVal dblActualEffort() As Double, ByVal Predictions As List(Of List(Of Double))) As List(Of Double())
        Dim lstArDblMER As New List(Of Double())

        'Expressing the vectors 
        Dim ActualEffort As RDotNet.NumericVector = Rdo.CreateNumericVector(dblActualEffort)

        Rdo.SetSymbol("ActualEffort", ActualEffort)

        'Sourcing R files in order to prepare functions for MER calculation
        RSource(strFunctions & "Local Errors\[Function] MER.R")

        For i As Int32 = 0 To Predictions.Count - 1
            Dim PredictionsNo As RDotNet.NumericVector = Rdo.CreateNumericVector(Predictions(i))
            Rdo.SetSymbol("PredictionNo" & i, PredictionsNo)

            'Get the result of the calculation
            lstArDblMER.Add(Rdo.Evaluate("MER" & i & " <- CompMER(ActualEffort, PredictionNo" & i & ")").AsNumeric.ToArray)
        Next

        R_Func_MER = lstArDblMER
    End Function

    ''' <summary>
    ''' Same steps as R_Func_MRE with the AE script and CompAE. Result i is also left in R as AE{i}.
    ''' </summary>
    Public Function R_Func_AE(ByVal dblActualEffort() As Double, ByVal Predictions As List(Of List(Of Double))) As List(Of Double())
        Dim lstArDblAE As New List(Of Double())

        'Expressing the vectors 
        Dim ActualEffort As RDotNet.NumericVector = Rdo.CreateNumericVector(dblActualEffort)

        Rdo.SetSymbol("ActualEffort", ActualEffort)

        'Sourcing R files in order to prepare functions for AE calculation
        RSource(strFunctions & "Local Errors\[Function] AE.R")

        For i As Int32 = 0 To Predictions.Count - 1
            Dim PredictionsNo As RDotNet.NumericVector = Rdo.CreateNumericVector(Predictions(i))
            Rdo.SetSymbol("PredictionNo" & i, PredictionsNo)

            'Get the result of the calculation
            lstArDblAE.Add(Rdo.Evaluate("AE" & i & " <- CompAE(ActualEffort, PredictionNo" & i & ")").AsNumeric.ToArray)
        Next

        R_Func_AE = lstArDblAE
    End Function

    ''' <summary>
    ''' Same steps as R_Func_MRE with the RES script and CompRES. Result i is also left in R as
    ''' RES{i}.
    ''' </summary>
    Public Function R_Func_RES(ByVal dblActualEffort() As Double, ByVal Predictions As List(Of List(Of Double))) As List(Of Double())
        Dim lstArDblRES As New List(Of Double())

        'Expressing the vectors 
        Dim ActualEffort As RDotNet.NumericVector = Rdo.CreateNumericVector(dblActualEffort)

        Rdo.SetSymbol("ActualEffort", ActualEffort)

        'Sourcing R files in order to prepare functions for RES calculation
        RSource(strFunctions & "Local Errors\[Function] RES.R")

        For i As Int32 = 0 To Predictions.Count - 1
            Dim PredictionsNo As RDotNet.NumericVector = Rdo.CreateNumericVector(Predictions(i))
            Rdo.SetSymbol("PredictionNo" & i, PredictionsNo)

            'Get the result of the calculation
            lstArDblRES.Add(Rdo.Evaluate("RES" & i & " <- CompRES(ActualEffort, PredictionNo" & i & ")").AsNumeric.ToArray)
        Next

        R_Func_RES = lstArDblRES
    End Function

    ''' <summary>
    ''' Same steps as R_Func_MRE with the SQE script and CompSQE. Result i is also left in R as
    ''' SQE{i}.
    ''' </summary>
    Public Function R_Func_SQE(ByVal dblActualEffort() As Double, ByVal Predictions As List(Of List(Of Double))) As List(Of Double())
        Dim lstArDblSQE As New List(Of Double())

        'Expressing the vectors 
        Dim ActualEffort As RDotNet.NumericVector = Rdo.CreateNumericVector(dblActualEffort)

        Rdo.SetSymbol("ActualEffort", ActualEffort)

        'Sourcing R files in order to prepare functions for SQE calculation
        RSource(strFunctions & "Local Errors\[Function] SQE.R")

        For i As Int32 = 0 To Predictions.Count - 1
            Dim PredictionsNo As RDotNet.NumericVector = Rdo.CreateNumericVector(Predictions(i))
            Rdo.SetSymbol("PredictionNo" & i, PredictionsNo)

            'Get the result of the calculation
            lstArDblSQE.Add(Rdo.Evaluate("SQE" & i & " <- CompSQE(ActualEffort, PredictionNo" & i & ")").AsNumeric.ToArray)
        Next

        R_Func_SQE = lstArDblSQE
    End Function

    ''' <summary>
    ''' Same steps as R_Func_MRE with the zRatio script and CompzRatio. Result i is also left in R
    ''' as zRatio{i}.
    ''' </summary>
    Public Function R_Func_zRatio(ByVal dblActualEffort() As Double, ByVal Predictions As List(Of List(Of Double))) As List(Of Double())
        Dim lstArDblzRatio As New List(Of Double())

        'Expressing the vectors 
        Dim ActualEffort As RDotNet.NumericVector = Rdo.CreateNumericVector(dblActualEffort)

        Rdo.SetSymbol("ActualEffort", ActualEffort)

        'Sourcing R files in order to prepare functions for zRatio calculation
        RSource(strFunctions & "Local Errors\[Function] zRatio.R")

        For i As Int32 = 0 To Predictions.Count - 1
            Dim PredictionsNo As RDotNet.NumericVector = Rdo.CreateNumericVector(Predictions(i))
            Rdo.SetSymbol("PredictionNo" & i, PredictionsNo)

            'Get the result of the calculation
            lstArDblzRatio.Add(Rdo.Evaluate("zRatio" & i & " <- CompzRatio(ActualEffort, PredictionNo" & i & ")").AsNumeric.ToArray)
        Next

        R_Func_zRatio = lstArDblzRatio
    End Function

    ''' <summary>
    ''' Same steps as R_Func_MRE with CompOverUnderEstimation. Result i is also left in R as
    ''' OverUnderEstimation{i}.
    ''' </summary>
    Public Function R_Func_OverUnderEstimation(ByVal dblActualEffort() As Double, ByVal Predictions As List(Of List(Of Double))) As List(Of Double())
        Dim lstArDblOverUnderEstimation As New List(Of Double())

        'Expressing the vectors 
        Dim ActualEffort As RDotNet.NumericVector = Rdo.CreateNumericVector(dblActualEffort)

        Rdo.SetSymbol("ActualEffort", ActualEffort)

        'Sourcing R files in order to prepare functions for OverUnderEstimation calculation
        RSource(strFunctions & "Local Errors\[Function] OverUnderEstimation.R")

        For i As Int32 = 0 To Predictions.Count - 1
            Dim PredictionsNo As RDotNet.NumericVector = Rdo.CreateNumericVector(Predictions(i))
            Rdo.SetSymbol("PredictionNo" & i, PredictionsNo)

            'Get the result of the calculation
            lstArDblOverUnderEstimation.Add(Rdo.Evaluate("OverUnderEstimation" & i & " <- CompOverUnderEstimation(ActualEffort, PredictionNo" & i & ")").AsNumeric.ToArray)
        Next

        R_Func_OverUnderEstimation = lstArDblOverUnderEstimation
    End Function

    ''' <summary>
    ''' Binds ErrorArray, ConfidenceLevel and BootstrapSamplesNum, then sources the CI script and
    ''' the REC script in that order. The R matrix bootstrapInitial is returned through
    ''' ReturnedMatrix. The list holds six values in this order: MeanActual, MeanBootstrap,
    ''' SeBootstrap, BiasBootstrap, MeanLowerLimit, MeanUpperLimit. An empty R vector gives 0
    ''' through FirstOrDefault.
    ''' </summary>
    Public Function R_Func_BootstrapCi(ByVal dblErrorArray As List(Of Double), ByVal ConfidenceLevel As Double, ByVal BootstrapSamplesNum As Int32, ByRef ReturnedMatrix As RDotNet.NumericMatrix) As List(Of Double)
        Dim lstResults As New List(Of Double)

        'Assign error 
        Dim rErrorArray As RDotNet.NumericVector = Rdo.CreateNumericVector(dblErrorArray)
        Rdo.SetSymbol("ErrorArray", rErrorArray)

        'Assign other variables
        Rdo.Evaluate("ConfidenceLevel <- " & ConfidenceLevel.ToString(Globalization.CultureInfo.InvariantCulture))
        Rdo.Evaluate("BootstrapSamplesNum <- " & BootstrapSamplesNum.ToString)

        RSource({strFunctions & "Estimation of Bootstrap CI\[Function] Bootstrap CI function.R", _
                      strFunctions & "Estimation of Bootstrap CI\[Funtion] Bootstrap REC curves.R"})

        'Results Are exported to a matrix
        ReturnedMatrix = Rdo.GetSymbol("bootstrapInitial").AsNumericMatrix
        Dim iCol As Int32 = ReturnedMatrix.ColumnCount
        Dim iRow As Int32 = ReturnedMatrix.RowCount
        Dim ArArResult As Double(,) = MatrixToArArDouble(ReturnedMatrix)
        Dim strBuilder As New Text.StringBuilder

        For iRowCount As Int32 = 0 To iRow - 1
            For iColCount As Int32 = 0 To iCol - 1
                strBuilder.Append(vbTab & ArArResult(iRowCount, iColCount))
            Next
            strBuilder.AppendLine()
        Next

        lstResults.Add(Rdo.GetSymbol("MeanActual").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("MeanBootstrap").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("SeBootstrap").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("BiasBootstrap").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("MeanLowerLimit").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("MeanUpperLimit").AsNumeric.FirstOrDefault)

        Return lstResults
    End Function

    ''' <summary>
    ''' The placeholder gets the level as a percentage, so 0.95 becomes "95". Graphics devices are
    ''' not closed first.
    ''' </summary>
    Public Sub R_Sub_RecBootstrapConfidenceIntervals(ByVal ConfidenceLevel As Double, ByVal xlimBegin As Int32, _
                                                     ByVal xlimEnd As Int32, ByVal xAxisName As String)
        RSource({strFunctions & "Estimation of Bootstrap CI\[Pre-Graph] Functions.txt", _
                strFunctions & "Estimation of Bootstrap CI\[Graph] REC Bootstrap Confidence Intervals.txt"}, , _
                {"{ConfidenceLevel}", (ConfidenceLevel * 100).ToString, _
                 "{xlimBegin}", xlimBegin.ToString, _
                 "{xlimEnd}", xlimEnd.ToString, _
                 "{xAxisName}", xAxisName})
    End Sub

    ''' <summary>
    ''' Sources the shared pre-graph functions and then the CI construction graph, with no
    ''' replacements and without closing open devices.
    ''' </summary>
    Public Sub R_Sub_ConstructionOfBootstrapCI()
        RSource({strFunctions & "Estimation of Bootstrap CI\[Pre-Graph] Functions.txt", _
                 strFunctions & "Estimation of Bootstrap CI\[Graph] Construction of Bootstrap CI.R"})
    End Sub
#End Region

#Region "Estimation of OverUnderEstimations"
    ''' <summary>
    ''' The result order is UnderEstimated, OverEstimated, ObservedDistance, pValueREC, tTestResult,
    ''' MannWhitneyTestResult. dblMaximumVerticalDeviation receives the whole vector.
    ''' </summary>
    Public Function R_Func_EstimationOfOverUnderEstimation(ByVal dblErrorArray() As Double, ByVal dblArIndicatorVar() As Double, ByVal B As Int32, _
                                                            ByRef dblMaximumVerticalDeviation() As Double) As List(Of Double)
        ' Binds ErrorArray, ArIndicatorVar and B, sources the three scripts in order, then calls
        ' permutationTestTwoUnrelatedSamples and reads fields from its result.
        Dim lstResults As New List(Of Double)

        'Expressing the vectors 
        Dim rArdblErrorArray As RDotNet.NumericVector = Rdo.CreateNumericVector(dblErrorArray)
        Dim rArdblArIndicatorVar As RDotNet.NumericVector = Rdo.CreateNumericVector(dblArIndicatorVar)
        Rdo.SetSymbol("ErrorArray", rArdblErrorArray)
        Rdo.SetSymbol("ArIndicatorVar", rArdblArIndicatorVar)

        'Assign values
        Rdo.Evaluate("B = " & B)

        'Source files in order to get the permutation testing and Graph
        RSource({strFunctions & "Estimation of OverUnderestimations\Permute two Unrelated Samples.R", _
                 strFunctions & "Estimation of OverUnderestimations\REC curves Over_Underestimations.R", _
                 strFunctions & "Estimation of OverUnderestimations\Permutation Test for two Uunrelated Samples.R"})

        ' The whole result stays in R as OverUnderEstimationPermutation, and each field read below
        ' is also assigned to a top-level R symbol.
        Rdo.Evaluate("OverUnderEstimationPermutation <- permutationTestTwoUnrelatedSamples(ErrorArray, ArIndicatorVar, B)")

        lstResults.Add(Rdo.Evaluate("UnderEstimated <- OverUnderEstimationPermutation$Underestimated").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.Evaluate("OverEstimated <- OverUnderEstimationPermutation$Overestimated").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.Evaluate("ObservedDistance <- OverUnderEstimationPermutation$ObservedDistance").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.Evaluate("pValueREC <- OverUnderEstimationPermutation$pValueRec").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.Evaluate("tTestResult <- OverUnderEstimationPermutation$ResultTtest").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.Evaluate("MannWhitneyTestResult <- OverUnderEstimationPermutation$ResultMannWhitneyTest").AsNumeric.FirstOrDefault)

        ' The full vector of deviations from the permutations is returned through the ByRef array,
        ' not in the list.
        dblMaximumVerticalDeviation = Rdo.Evaluate("MaximumVerticalDeviation <- OverUnderEstimationPermutation$MaximumVerticalDeviation").AsNumeric.ToArray

        Return lstResults
    End Function
    ''' <summary>
    ''' Closes open graphics devices, then sources the permutation distribution graph script.
    ''' </summary>
    Public Sub R_Sub_GraphOverUnderEstimationPermutationDistribution()
        RSource(strFunctions & "Estimation of OverUnderestimations\[Graph] Permutation Distribution for OverUnderestimations.R", , , True)
    End Sub
    ''' <summary>
    ''' ErrorArrayName and the limits go into the R code as given, so they must be a valid R name
    ''' and valid numbers.
    ''' </summary>
    Public Sub R_Sub_GraphOverUnderEstimationRecCurves(ByVal ErrorArrayName As String, ByVal xLimBegin As String, ByVal xLimEnd As String)
        RSource(strFunctions & "Estimation of OverUnderestimations\[Graph] REC curves for OverUnderestimations.R", , _
                {"{ErrorArrayName}", ErrorArrayName, "{xLimBegin}", xLimBegin, "{xLimEnd}", xLimEnd}, True)
    End Sub
#End Region

#Region "Permutation with the mean model"
    ''' <summary>
    ''' Binds the two vectors and B, then sources four scripts in order; the last one leaves the
    ''' symbols read back here. The list holds eight values in this order: MeanValueErrors,
    ''' MedianValueErrors, MeanValueMeanErrors, MedianValueMeanErrors, ObservedKSStatistic,
    ''' pValueRec, tTestResult, WilcoxTestResult. MaximumVerticalDeviationMean comes back through
    ''' the ByRef array.
    ''' </summary>
    Public Function R_Func_ComparisonWithMeanModel(ByVal dblArPredictionModel() As Double, ByVal dblArMeanModel() As Double, ByVal B As Int32, _
                                                   ByRef dblMaximumVerticalDeviation() As Double) As List(Of Double)
        Dim lstResults As New List(Of Double)

        Dim ArPredictionModel As RDotNet.NumericVector = Rdo.CreateNumericVector(dblArPredictionModel)
        Dim ArMeanModel As RDotNet.NumericVector = Rdo.CreateNumericVector(dblArMeanModel)

        Rdo.SetSymbol("ArPredictionModel", ArPredictionModel)
        Rdo.SetSymbol("ArMeanModel", ArMeanModel)

        'Assign values
        Rdo.Evaluate("B = " & B)

        'Source files in order to get the permutation testing and Graph
        RSource({strFunctions & "Permutation test with the Mean Model\Genaration of Indices for Permutation Test.R", _
                 strFunctions & "Permutation test with the Mean Model\Permutation test for Mean Model.R", _
                 strFunctions & "Permutation test with the Mean Model\Permutation test for Related Sample Partial.R", _
                 strFunctions & "Permutation test with the Mean Model\[Results] Permutation Test for Mean Model.R"})

        lstResults.Add(Rdo.GetSymbol("MeanValueErrors").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("MedianValueErrors").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("MeanValueMeanErrors").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("MedianValueMeanErrors").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("ObservedKSStatistic").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("pValueRec").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("tTestResult").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("WilcoxTestResult").AsNumeric.FirstOrDefault)
        dblMaximumVerticalDeviation = Rdo.GetSymbol("MaximumVerticalDeviationMean").AsNumeric.ToArray


        Return lstResults
    End Function

    ''' <summary>
    ''' Closes open graphics devices, then sources the mean model permutation distribution graph.
    ''' </summary>
    Public Sub R_Sub_GraphMeanModelPermutationDistribution()
        RSource(strFunctions & "Permutation test with the Mean Model\[Graph] Permutation Distribution for Mean Model.R", , , True)
    End Sub

    ''' <summary>
    ''' The four strings replace their placeholders and go into the R code as given.
    ''' </summary>
    Public Sub R_Sub_GraphMeanModelRECCurves(ByVal ArPredictionModel As String, ByVal ArMeanModel As String, ByVal xLimBegin As String, ByVal xLimEnd As String)
        RSource(strFunctions & "Permutation test with the Mean Model\[Graph] REC curves for Mean Model.R", , _
                {"{ArPredictionModel}", ArPredictionModel, "{ArMeanModel}", ArMeanModel, "{xLimBegin}", xLimBegin, "{xLimEnd}", xLimEnd}, True)
    End Sub
#End Region

#Region "Scott Knott ESD"

    ''' <summary>
    ''' Installs laercio and lsr if they are not yet listed. Copies the chosen columns into the R
    ''' matrix tmpErrors with their names and turns it into the data frame ArArErrors, then sources
    ''' the three Scott Knott scripts. The list holds pValueModels, pValueValidation,
    ''' EtaSquaredModels, EtaSquaredValidationSet and pValueShapiro in that order. Clusters and
    ''' VariablesNames come back through ByRef.
    ''' </summary>
    Function R_Func_ScottKnott(ByVal dtVariables As DataTable, ByVal ColumnIndicesToGet As List(Of Int32), ByVal intBoolTransformation As Int32, ByVal dblConfidenceLevel As Double, _
                               ByRef Clusters() As Double, ByRef VariablesNames() As String) As List(Of Double)

        R_Func_ScottKnott = New List(Of Double)
        DownloadRLibraries({"laercio", "lsr"}, False)

        Dim lstcolName As New List(Of String)
        ' Cells from the first empty one down in each column arrive as 0, by the rule of
        ' datatableColumnsToArArDouble.
        Dim ArArErrors(,) As Double = datatableColumnsToArArDouble(dtVariables, ColumnIndicesToGet, lstcolName)

        ArArDoubleToMatrix(ArArErrors, "tmpErrors", lstcolName)

        Rdo.Evaluate("intBoolTransformation = " & intBoolTransformation)
        ' Written with invariant culture so R receives a point as decimal separator.
        Rdo.Evaluate("ConfidenceLevel = " & dblConfidenceLevel.ToString(Globalization.CultureInfo.InvariantCulture))
        Rdo.Evaluate("ArArErrors = as.data.frame(tmpErrors)")
        Rdo.SetSymbol("ArErrorsNames", Rdo.CreateCharacterVector(lstcolName.ToArray))


        'Source files
        RSource({strFunctions & "Scott Knott Algorithm\[Function] Blom Transformation.r", _
                 strFunctions & "Scott Knott Algorithm\[Function Main] ScottKnott Algorithm.r", _
                 strFunctions & "Scott Knott Algorithm\[Output Results] Results of Scott-Knott Algorithm.r"})

        R_Func_ScottKnott.Add(Rdo.GetSymbol("pValueModels").AsNumeric.FirstOrDefault)
        R_Func_ScottKnott.Add(Rdo.GetSymbol("pValueValidation").AsNumeric.FirstOrDefault)
        R_Func_ScottKnott.Add(Rdo.GetSymbol("EtaSquaredModels").AsNumeric.FirstOrDefault)
        R_Func_ScottKnott.Add(Rdo.GetSymbol("EtaSquaredValidationSet").AsNumeric.FirstOrDefault)
        R_Func_ScottKnott.Add(Rdo.GetSymbol("pValueShapiro").AsNumeric.FirstOrDefault)

        Clusters = Rdo.GetSymbol("Clusters").AsNumeric.ToArray
        VariablesNames = Rdo.GetSymbol("VariableNames").AsCharacter.ToArray
    End Function
#End Region

#Region "Factors affecting cost Scott Knott ESD"
    ''' <summary>
    ''' Installs laercio and lsr if needed, binds the errors and the factor as vectors, sources the
    ''' three factor scripts, and returns pValueFactor, EtaSquaredFactor and pValueShapiro in that
    ''' order. The factor levels and their clusters come back through ByRef.
    ''' </summary>
    Function R_Func_ScottKnottFactorAffectingCost(ByVal ArErrors() As Double, ByVal ArFactor() As Double, ByVal intBoolTransformation As Int32, ByVal ConfidenceLevel As Double, _
                               ByRef LevelOfFactor() As Double, ByRef ClustersOfFactor() As Double) As List(Of Double)

        R_Func_ScottKnottFactorAffectingCost = New List(Of Double)

        DownloadRLibraries({"laercio", "lsr"}, False)

        Rdo.SetSymbol("ArErrors", Rdo.CreateNumericVector(ArErrors))
        Rdo.SetSymbol("ArFactor", Rdo.CreateNumericVector(ArFactor))

        Rdo.Evaluate("intBoolTransformation = " & intBoolTransformation)
        Rdo.Evaluate("ConfidenceLevel = " & (ConfidenceLevel).ToString(Globalization.CultureInfo.InvariantCulture))

        'Source files
        RSource({strFunctions & "Factor affecting cost with Scott Knott Algorithm\[Function] Blom Transformation.r", _
                 strFunctions & "Factor affecting cost with Scott Knott Algorithm\[Function Main] ScottKnott test for factor.R", _
                 strFunctions & "Factor affecting cost with Scott Knott Algorithm\[Output Results] Results of ScottKnott Algorithm for Factor.R"})

        R_Func_ScottKnottFactorAffectingCost.Add(Rdo.GetSymbol("pValueFactor").AsNumeric.FirstOrDefault)
        R_Func_ScottKnottFactorAffectingCost.Add(Rdo.GetSymbol("EtaSquaredFactor").AsNumeric.FirstOrDefault)
        R_Func_ScottKnottFactorAffectingCost.Add(Rdo.GetSymbol("pValueShapiro").AsNumeric.FirstOrDefault)


        'Get the variables
        LevelOfFactor = Rdo.GetSymbol("LevelOfFactor").AsNumeric.ToArray
        ClustersOfFactor = Rdo.GetSymbol("ClustersOfFactor").AsNumeric.ToArray

    End Function
#End Region

#Region "Partial comparison of prediction models"
    ''' <summary>
    ''' Binds the actual values, the quantile probability, both error sets and intB, then sources
    ''' the two helper scripts and the small-project scripts. The list holds nine values in this
    ''' order: mean and median of set 1, mean and median of set 2, NumberOfSmallProjects,
    ''' ObservedKSStatistic, then the partial, t-test and Wilcoxon p-values.
    ''' </summary>
    Function R_Func_PartialComparisonForSmallProjects(ByVal ArActualEffort() As Double, ByVal dblQuantileProb As Double, ByVal ArErrors1() As Double, ByVal ArErrors2() As Double, _
                                        ByVal intB As Int32) As List(Of Double)
        'Prepare the return variable
        R_Func_PartialComparisonForSmallProjects = New List(Of Double)

        'Prepare variables
        Rdo.SetSymbol("ArActualEffort", Rdo.CreateNumericVector(ArActualEffort))
        ' Invariant culture, so 0.25 reaches R as 0.25 in any locale.
        Rdo.Evaluate("dblQuantileProb = " & dblQuantileProb.ToString(Globalization.CultureInfo.InvariantCulture))
        Rdo.SetSymbol("ArErrors1", Rdo.CreateNumericVector(ArErrors1))
        Rdo.SetSymbol("ArErrors2", Rdo.CreateNumericVector(ArErrors2))
        Rdo.Evaluate("intB = " & intB)


        'Source files
        RSource({strFunctions & "Partial REC curves\[Aux Function] Genaration of indices for permutation test.R", _
                 strFunctions & "Partial REC curves\[Aux Function] Permutation test for related sample partial.R", _
                 strFunctions & "Partial REC curves\[Main Function for Small] Partial small projects.R", _
                 strFunctions & "Partial REC curves\[Output Results Small Projects] Results for partial small projects.R"})

        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("MeanValueErrorSet1").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("MedianValueErrorSet1").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("MeanValueErrorSet2").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("MedianValueErrorSet2").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("NumberOfSmallProjects").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("ObservedKSStatistic").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("PartialPValue").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("PartialTTestPValue").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForSmallProjects.Add(Rdo.GetSymbol("PartialWilcoxTestPValue").AsNumeric.FirstOrDefault)
    End Function

    ''' <summary>
    ''' Same inputs and result order as the small-project version. It sources the high-project
    ''' scripts, and the fifth value is NumberOfHighProjects.
    ''' </summary>
    Function R_Func_PartialComparisonForHighProjects(ByVal ArActualEffort() As Double, ByVal dblQuantileProb As Double, ByVal ArErrors1() As Double, ByVal ArErrors2() As Double, _
                                        ByVal intB As Int32) As List(Of Double)
        'Prepare the return variable
        R_Func_PartialComparisonForHighProjects = New List(Of Double)

        'Prepare variables
        Rdo.SetSymbol("ArActualEffort", Rdo.CreateNumericVector(ArActualEffort))
        Rdo.Evaluate("dblQuantileProb = " & dblQuantileProb.ToString(Globalization.CultureInfo.InvariantCulture))
        Rdo.SetSymbol("ArErrors1", Rdo.CreateNumericVector(ArErrors1))
        Rdo.SetSymbol("ArErrors2", Rdo.CreateNumericVector(ArErrors2))
        Rdo.Evaluate("intB = " & intB)


        'Source files
        RSource({strFunctions & "Partial REC curves\[Aux Function] Genaration of indices for permutation test.R", _
                 strFunctions & "Partial REC curves\[Aux Function] Permutation test for related sample partial.R", _
                 strFunctions & "Partial REC curves\[Main Function for High] Partial high projects.R", _
                 strFunctions & "Partial REC curves\[Output Results High Projects] Results for partial high projects.R"})

        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("MeanValueErrorSet1").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("MedianValueErrorSet1").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("MeanValueErrorSet2").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("MedianValueErrorSet2").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("NumberOfHighProjects").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("ObservedKSStatistic").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("PartialPValue").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("PartialTTestPValue").AsNumeric.FirstOrDefault)
        R_Func_PartialComparisonForHighProjects.Add(Rdo.GetSymbol("PartialWilcoxTestPValue").AsNumeric.FirstOrDefault)

    End Function
    ''' <summary>
    ''' Closes open graphics devices, then sources the partial comparison permutation distribution
    ''' graph.
    ''' </summary>
    Public Sub R_Sub_PartialComparisonPermutationDistribution()
        RSource(strFunctions & "Partial REC curves\[Graph] Permutation Distribution.R", , , True)
    End Sub
    ''' <summary>
    ''' The label, the upper x limit and the two error set names replace their placeholders, as
    ''' given, in the small-project REC graph.
    ''' </summary>
    Public Sub R_Sub_PartialComparisonPartialRECCurvesSmallProject(ByVal xLabelText As String, _
                                ByVal xLimEnd As String, _
                                ByVal Error1Name As String, _
                                ByVal Error2Name As String)

        RSource(strFunctions & "Partial REC curves\[Partial Small Projects Graph] REC curves.R", , _
                {"{xLabelText}", xLabelText, "{xLimEnd}", xLimEnd, "{Error1Name}", Error1Name, "{Error2Name}", Error2Name}, True)

    End Sub
    ''' <summary>
    ''' The same placeholders as the small-project graph, filled in the high-project REC graph.
    ''' </summary>
    Public Sub R_Sub_PartialComparisonPartialRECCurvesHighProject(ByVal xLabelText As String, _
                            ByVal xLimEnd As String, _
                            ByVal Error1Name As String, _
                            ByVal Error2Name As String)

        RSource(strFunctions & "Partial REC curves\[Partial High Projects Graph] REC curves.R", , _
                {"{xLabelText}", xLabelText, "{xLimEnd}", xLimEnd, "{Error1Name}", Error1Name, "{Error2Name}", Error2Name}, True)

    End Sub

#End Region

#Region "Factor affecting cost (two levels)"
    ''' <summary>
    ''' Binds the errors, the two-level factor and B, then sources four scripts in order. The errors
    ''' split by factor level come back as ProjectsLevel1 and ProjectsLevel2. The list holds
    ''' ObservedDistance, pValueREC, tTestResult and MannWhitneyTestResult in that order.
    ''' </summary>
    Public Function R_Func_FactorAffectingCost(ByVal dblArErrors() As Double, ByVal dblArFactorTwoLevels() As Double, ByVal B As Int32, _
                                                   ByRef dblArProjectsLevel1() As Double, ByRef dblArProjectsLevel2() As Double) As List(Of Double)
        Dim lstResults As New List(Of Double)

        Dim rArErrors As RDotNet.NumericVector = Rdo.CreateNumericVector(dblArErrors)
        Dim rArFactorTwoLevels As RDotNet.NumericVector = Rdo.CreateNumericVector(dblArFactorTwoLevels)

        Rdo.SetSymbol("ArErrors", rArErrors)
        Rdo.SetSymbol("ArFactorTwoLevels", rArFactorTwoLevels)

        'Assign values
        Rdo.Evaluate("B = " & B)

        'Source files in order to get the permutation testing and Graph
        RSource({strFunctions & "Factor affecting Cost (Two levels)\[Aux Func] REC curves Factor.R", _
                 strFunctions & "Factor affecting Cost (Two levels)\[Aux Func] Permute two Unrelated Samples.R", _
                 strFunctions & "Factor affecting Cost (Two levels)\Permutation Test Two Unrelated Samples Factor.R", _
                 strFunctions & "Factor affecting Cost (Two levels)\[Output] Permutation for Factor (Two Levels).R"})

        'Return array of Predictions
        dblArProjectsLevel1 = Rdo.GetSymbol("ProjectsLevel1").AsNumeric.ToArray
        dblArProjectsLevel2 = Rdo.GetSymbol("ProjectsLevel2").AsNumeric.ToArray

        'Return
        lstResults.Add(Rdo.GetSymbol("ObservedDistance").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("pValueREC").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("tTestResult").AsNumeric.FirstOrDefault)
        lstResults.Add(Rdo.GetSymbol("MannWhitneyTestResult").AsNumeric.FirstOrDefault)

        Return lstResults
    End Function

#End Region

End Module
