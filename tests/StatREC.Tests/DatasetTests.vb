Imports System.IO
Imports System.IO.Compression
Imports System.Reflection

''' <summary>
''' Answers Mono's windows of the common dialogs (a form of an internal type whose field "owner" is
''' the OpenFileDialog, SaveFileDialog, FolderBrowserDialog or ColorDialog that showed it).
''' </summary>
Friend Module CommonDialogAnswers
    ''' <summary>
    ''' The form is read as an instance of CommonDialog's non-public nested type DialogForm, and its
    ''' non-public "owner" field gives the dialog object behind it.
    ''' </summary>
    Private Function Owner(ByVal f As Form) As CommonDialog
        Return CType(GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic).GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), CommonDialog)
    End Function

    ''' <summary>
    ''' Reads a non-public instance field declared on FileDialog by its name and casts it to T. It
    ''' serves both open and save dialogs.
    ''' </summary>
    Private Function Field(Of T)(ByVal Dialog As Object, ByVal Name As String) As T
        Return CType(GetType(FileDialog).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Dialog), T)
    End Function

    ''' <summary> Types FilePath into the file dialog and presses its Open/Save button. </summary>
    Public Sub ChooseFile(ByVal f As Form, ByVal FilePath As String)
        ' Typing into the file-name combo box and then clicking the open/save button closes the
        ' dialog with FilePath as the chosen file.
        Dim Dialog As CommonDialog = Owner(f)
        Field(Of ComboBox)(Dialog, "fileNameComboBox").Text = FilePath
        Field(Of Button)(Dialog, "openSaveButton").PerformClick()
    End Sub

    ''' <summary> Picks FolderPath in the folder dialog and presses OK. </summary>
    Public Sub ChooseFolder(ByVal f As Form, ByVal FolderPath As String)
        ' The path is set on the owning dialog before DialogResult is set, and setting
        ' DialogResult closes the modal window.
        CType(Owner(f), FolderBrowserDialog).SelectedPath = FolderPath
        f.DialogResult = DialogResult.OK
    End Sub

    ''' <summary> Picks Colour in the colour dialog and presses OK. </summary>
    Public Sub ChooseColour(ByVal f As Form, ByVal Colour As Color)
        CType(Owner(f), ColorDialog).Color = Colour
        f.DialogResult = DialogResult.OK
    End Sub

    ''' <summary> The table as text: the column names, then one line per row. </summary>
    Public Function Dump(ByVal dt As DataTable) As String
        ' The header line and the row lines are joined with ";", and cells with spaces. DBNull is
        ' written as "_", so blank cells stay visible, for example "20 _ b". For Sample the result
        ' is SampleDump.
        Return String.Join(";", {String.Join(" ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))}.Concat(
                           dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) CStr(If(IsDBNull(v), "_", v)))))))
    End Function

    ''' <summary> Raises a user input through the control's own handler, e.g. Raise(dgv, "OnKeyUp", New KeyEventArgs(Keys.Enter)). </summary>
    Public Sub Raise(ByVal Target As Object, ByVal Handler As String, ByVal e As EventArgs)
        ' The method is looked up by name and by a single parameter of e's runtime type. A
        ' DataGridViewCellMouseEventArgs therefore finds the overload that takes that exact type.
        Target.GetType.GetMethod(Handler, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType}, Nothing).Invoke(Target, {e})
    End Sub
End Module

Public Class DatasetTests
    ''' <summary>
    ''' The sample is a header line and three rows, separated by tabs. Tests rename P1 or swap the
    ''' tab for commas to build the other file kinds.
    ''' </summary>
    Private Shared ReadOnly Sample() As String = {"Actual" & vbTab & "P1", "10" & vbTab & "12", "20" & vbTab & "18.5", "30" & vbTab & "33"}
    ''' <summary>
    ''' This is Dump's text for Sample once it is loaded.
    ''' </summary>
    Private Const SampleDump As String = "Actual P1;10 12;20 18.5;30 33"

    <Fact>
    Public Sub NewDatasetBuildsNamedColumnsAndRefusesEmptyOrRepeatedNames()
        Using Ui As New Ui, ws As frmPermutation = OpenWorkspace()
            ' Only txtName1 is used as a form field; the other name boxes are found by name inside
            ' pnlNames.
            Dim Box = Function(f As frmNewDataset, n As Integer) f.pnlNames.Controls("txtName" & n)
            Dim InfoNeeds As Integer, InfoHeight As Integer
            Ui.Dialog(Of frmNewDataset)(Sub(f)
                                            ' The height the info text needs when wrapped at the
                                            ' label's width is measured here, and at the end it
                                            ' must fit within the label's height.
                                            InfoNeeds = TextRenderer.MeasureText(f.lblInfo.Text, f.lblInfo.Font, New Size(f.lblInfo.Width, 0), TextFormatFlags.WordBreak).Height
                                            InfoHeight = f.lblInfo.Height
                                            f.btnConfirm.PerformClick()
                                        End Sub).Message(DialogResult.OK)
            Ui.Dialog(Of frmNewDataset)(Sub(f)
                                            f.txtName1.Text = "Effort"
                                            Box(f, 2).Text = "Pred"
                                            ' Box 2 holds "Pred" while the first box is emptied
                                            ' again, so this showing is refused for an empty name.
                                            f.txtName1.Text = ""
                                            f.btnConfirm.PerformClick()
                                        End Sub).Message(DialogResult.OK)
            Ui.Dialog(Of frmNewDataset)(Sub(f)
                                            ' Box 2 still holds "Pred" from the previous showing,
                                            ' so "pred" is refused as a repeat even though its
                                            ' case differs. The message names "pred".
                                            f.txtName1.Text = "pred"
                                            f.btnConfirm.PerformClick()
                                        End Sub).Message(DialogResult.OK)
            Ui.Dialog(Of frmNewDataset)(Sub(f)
                                            f.txtName1.Text = "Effort"
                                            f.btnConfirm.PerformClick()
                                        End Sub)
            ' One click is expected to use all four answers in turn, together with the three OK
            ' answers to the messages. The messages must arrive in the order asserted below.
            ws.mniNewDataset.PerformClick()
            Ui.WaitForAnswers()

            Assert.Equal({"Type at least one column name.", "A column name is empty. Please type a name for every column.",
                          "This column name is used more than once: pred"}, Ui.Messages)
            Assert.Equal("Effort Pred", Dump(ws.dtVariables))
            ' At least one line of text must be needed, and no more than the label's height, so
            ' the text is not cut off.
            Assert.InRange(InfoNeeds, 1, InfoHeight)
            Assert.Equal(2, ws.dgvData.ColumnCount)
            Assert.Empty(Ui.Unexpected)
        End Using
    End Sub

    <Fact>
    Public Sub ImportsRecCFromTheCommandLineAndCsvAndXlsxFromTheMenu()
        ' Each file names its second column after its own kind.
        Dim Csv As String = DataFile("data.csv", Sample.Select(Function(l) l.Replace(vbTab, ",").Replace("P1", "Csv")).ToArray)
        Dim Xlsx As String = Path.ChangeExtension(Csv, ".xlsx")
        ' The rows are split on tabs into cells; the numbers become value cells and the names
        ' become inline text.
        WriteWorkbook(Xlsx, Sample.Select(Function(l) l.Replace("P1", "Xlsx").Split(ControlChars.Tab)).ToArray)
        Using Ui As New Ui, ws As frmPermutation = OpenWorkspace(DataFile("data.RecC", Sample))
            Assert.Equal(SampleDump, Dump(ws.dtVariables))
            Assert.Equal(2, ws.dgvData.ColumnCount)

            For Each DataPath As String In {Csv, Xlsx}
                ' The answer is registered for any Form because the common dialog's window has a
                ' non-public type.
                Ui.Dialog(Of Form)(Sub(f) ChooseFile(f, DataPath))
                ws.mniImportDataset.PerformClick()
                Ui.WaitForAnswers()
                ' Only the second column's name differs from SampleDump, so each import replaces
                ' the table and adds nothing to it.
                Assert.Equal(SampleDump.Replace("P1", If(DataPath = Csv, "Csv", "Xlsx")), Dump(ws.dtVariables))
                Assert.Equal(2, ws.dgvData.ColumnCount)
            Next
            Assert.Empty(Ui.Unexpected)
        End Using
    End Sub

    <Fact>
    Public Sub ExportedDatasetImportsBackEqual()
        ' P1 is left empty in two rows and Name holds text, so the round trip has to keep both
        ' blank cells and a text column.
        Using Ui As New Ui, ws As frmPermutation = OpenWorkspace(DataFile("data.RecC", "Actual" & vbTab & "P1" & vbTab & "Name", "10" & vbTab & "12.25" & vbTab & "a",
                                                                         "20" & vbTab & "" & vbTab & "b", "30" & vbTab & "" & vbTab & "c"))
            Dim Before As String = Dump(ws.dtVariables)
            Assert.Equal("Actual P1 Name;10 12.25 a;20 _ b;30 _ c", Before)
            ' The path returned by DataFile is used only for its folder.
            Dim Folder As String = Path.GetDirectoryName(DataFile("none.txt"))
            For Each Export As KeyValuePair(Of ToolStripMenuItem, String) In New Dictionary(Of ToolStripMenuItem, String) From {
                    {ws.mniDatasetToText, "export.txt"}, {ws.mniDatasetToRecC, "export.RecC"}, {ws.mniDatasetToCSV, "export.csv"}}
                Dim FilePath As String = Path.Combine(Folder, Export.Value)
                Ui.Dialog(Of Form)(Sub(f) ChooseFile(f, FilePath))
                Export.Key.PerformClick()
                Ui.WaitForAnswers()
                Assert.True(File.Exists(FilePath), FilePath)

                ' Each exported file is imported again and must give exactly the dump taken before
                ' the export, blanks included.
                Ui.Dialog(Of Form)(Sub(f) ChooseFile(f, FilePath))
                ws.mniImportDataset.PerformClick()
                Ui.WaitForAnswers()
                Assert.Equal(Before, Dump(ws.dtVariables))
            Next

            ' The output export writes the file that its message names.
            Dim OutputFile As String = Path.Combine(Folder, "output.txt")
            ws.rtbOutput.Text = "Results" & vbLf & "p-value: 0.01"
            ' The save dialog is answered with OutputFile, and the message that follows is
            ' answered with OK.
            Ui.Dialog(Of Form)(Sub(f) ChooseFile(f, OutputFile)).Message(DialogResult.OK)
            ws.mniEOutputTXT.PerformClick()
            Ui.WaitForAnswers()
            ' The last message must end with the path that was written, and the file must hold the
            ' output text unchanged.
            Assert.EndsWith(OutputFile, Ui.Messages.Last)
            Assert.Equal(ws.rtbOutput.Text, File.ReadAllText(OutputFile))
            Assert.Empty(Ui.Unexpected)
        End Using
    End Sub

    <Fact>
    Public Sub RenamingAColumnGivesAUniqueName()
        Using ws As frmPermutation = OpenWorkspace(DataFile("data.RecC", Sample))
            ' Row -1 is the header, so this is a right-click at (5, 5) on the header of column 0
            ' (Actual). It is followed by typing a name and pressing Enter in the rename box.
            Raise(ws.dgvData, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(0, -1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
            ws.tstxtColumnRen.Text = "P1"
            Raise(ws.tstxtColumnRen, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            ' "P1" is already the second column's name, so the renamed column becomes "P1_1" in
            ' both the table and the grid header.
            Assert.Equal("P1_1 P1", String.Join(" ", ws.dtVariables.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            Assert.Equal("P1_1", ws.dgvData.Columns(0).HeaderText)
        End Using
    End Sub

    ''' <summary> Ctrl+X in a cell being edited (a cell edits on entering it) is the cell's: it does not close the workspace. </summary>
    <Fact>
    Public Sub CtrlXInAnEditedCellLeavesTheWorkspaceOpen()
        Using ws As frmPermutation = OpenWorkspace(DataFile("data.RecC", Sample))
            ' Making the cell current puts it into edit mode at once, which the next line checks.
            ws.dgvData.CurrentCell = ws.dgvData(1, 0)
            Assert.True(ws.dgvData.IsCurrentCellInEditMode)
            Dim Editor As Control = ws.dgvData.EditingControl
            ' A key message for X is built on the editor's handle and sent through ProcessCmdKey
            ' with Ctrl+X, as if the user pressed it while editing.
            Dim Key As Message = Message.Create(Editor.Handle, &H100, New IntPtr(Keys.X), IntPtr.Zero)
            GetType(Control).GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Editor, {Key, Keys.Control Or Keys.X})
            Assert.False(ws.IsDisposed)
            Assert.True(ws.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Run twice: the first run loads the actual column and resets before its choice, and its MER
    ''' sheet has room for every counter; the second opens with P1, chosen by the first, and empties
    ''' the list before choosing it again.
    ''' </summary>
    <Fact>
    Public Sub LocalErrorsNewSheetTwiceShowsTheErrorsAndCountsTheSelection()
        Using Ui As New Ui, ws As frmPermutation = OpenWorkspace(DataFile("data.RecC", Sample))
            For Run As Integer = 1 To 2
                ' Only the first run has this extra showing, which loads column 0 and then resets
                ' the choice.
                If Run = 1 Then Ui.Dialog(Of frmLocalErrorsDialog)(Sub(f)
                                                                        f.lsbVariables.SetSelected(0, True)
                                                                        f.btnLoadPredictions.PerformClick()
                                                                        f.btnReset.PerformClick()
                                                                    End Sub)
                ' The selection is cleared before P1 (index 1) is selected, so that only P1 is
                ' loaded.
                Ui.Dialog(Of frmLocalErrorsDialog)(Sub(f)
                                                       f.lsbVariables.ClearSelected()
                                                       f.lsbVariables.SetSelected(1, True)
                                                       f.btnLoadPredictions.PerformClick()
                                                       f.cbActualDependentVariable.SelectedIndex = 0
                                                       ' Every other option is switched off, so each run
                                                       ' computes a single measure into a new sheet: MER in
                                                       ' run 1 and AE in run 2.
                                                       For Each Box As CheckBox In {f.chkMRE, f.chkRES, f.chkSQE, f.chkZratio, f.chkOverUnderEstimation, f.chkAppendToDatagrid, f.chkExportToFile}
                                                           Box.Checked = False
                                                       Next
                                                       f.chkMER.Checked = Run = 1
                                                       f.chkAE.Checked = Run = 2
                                                       f.chkCreateNewSheet.Checked = True
                                                       f.btnOK.PerformClick()
                                                   End Sub)
                ws.mniLocalErrors.PerformClick()
                Ui.WaitForAnswers()
                If Run = 1 Then
                    ' MER.P1 starts with 2 / 12, a long sum for the first counter.
                    Dim First As frmDataGridView = Application.OpenForms.OfType(Of frmDataGridView).Single
                    Assert.InRange(First.flpCounters.Top + First.lblCurColumn.Bottom, 0, First.ClientSize.Height)
                    ' The first sheet is closed so that Single below finds only the sheet from run
                    ' 2.
                    First.Close()
                End If
            Next
            Using Sheet As frmDataGridView = Application.OpenForms.OfType(Of frmDataGridView).Single
                ' AE for P1 is |10 − 12| = 2, |20 − 18.5| = 1.5 and |30 − 33| = 3.
                Assert.Equal("AE.P1;2;1.5;3", Dump(CType(Sheet.dgvDataGrid.DataSource, DataTable)))
                Dim Grid As DataGridView = Sheet.dgvDataGrid
                ' Both key down and key up are raised for Ctrl+A. All three cells are then
                ' selected, and their sum is 2 + 1.5 + 3 = 6.5.
                Raise(Grid, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A))
                Raise(Grid, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.A))
                Assert.Equal("Sum: 6.5", Sheet.lblSum.Text)
                Assert.Equal("Selected cells: 3", Sheet.lblSelectedCells.Text)
                ' Column 0, row 1 is the cell holding 1.5. Clicking 5 pixels inside it selects
                ' that row alone, and the label shows it as row 2, counting from 1.
                Dim Cell As Rectangle = Grid.GetCellDisplayRectangle(0, 1, False)
                For Each Handler As String In {"OnMouseDown", "OnMouseUp"}
                    Raise(Grid, Handler, New MouseEventArgs(MouseButtons.Left, 1, Cell.X + 5, Cell.Y + 5, 0))
                Next
                Assert.Equal("Sum: 1.5", Sheet.lblSum.Text)
                Assert.Equal("Selected rows: 1", Sheet.lblSelectedRows.Text)
                Assert.Equal("Current row: 2", Sheet.lblCurRow.Text)
                Assert.Equal("Columns: 1", Sheet.lblColumnsCount.Text)
            End Using
            ' chkAppendToDatagrid was switched off, so the workspace table is left as Sample.
            Assert.Equal(SampleDump, Dump(ws.dtVariables))
            Assert.Empty(Ui.Unexpected)
        End Using
    End Sub

    ''' <summary> A minimal Excel 2007 workbook: one sheet, text cells inline, numbers as values. </summary>
    Private Shared Sub WriteWorkbook(ByVal FilePath As String, ByVal Rows()() As String)
        Const Main As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main", Rels As String = "http://schemas.openxmlformats.org/package/2006/relationships",
              Doc As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        ' A value that parses as a number in the invariant culture becomes a value cell, such as
        ' "18.5". Anything else, such as "Actual", becomes an inline string cell.
        Dim Cell = Function(v As String) If(Double.TryParse(v, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing),
                                            "<c><v>" & v & "</v></c>", "<c t=""inlineStr""><is><t>" & v & "</t></is></c>")
        ' These five parts are the content types, the package relationships, the workbook, the
        ' workbook relationships and the single sheet, whose rows are built from Rows.
        Dim Parts As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/>" &
                "<Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/>" &
                "<Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
            {"_rels/.rels", "<Relationships xmlns=""" & Rels & """><Relationship Id=""rId1"" Type=""" & Doc & "/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<workbook xmlns=""" & Main & """ xmlns:r=""" & Doc & """><sheets><sheet name=""Sheet1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & Rels & """><Relationship Id=""rId1"" Type=""" & Doc & "/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
            {"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & Main & """><sheetData>" & String.Concat(Rows.Select(Function(r) "<row>" & String.Concat(r.Select(Cell)) & "</row>")) & "</sheetData></worksheet>"}}
        ' Disposing the archive at the end of the Using block finishes the zip and closes the file
        ' stream. Each entry is written by its own StreamWriter, which is disposed before the next
        ' entry is created.
        Using Zip As New ZipArchive(File.Create(FilePath), ZipArchiveMode.Create)
            For Each Part As KeyValuePair(Of String, String) In Parts
                Using Writer As New StreamWriter(Zip.CreateEntry(Part.Key).Open)
                    Writer.Write(Part.Value)
                End Using
            Next
        End Using
    End Sub
End Class
