' Lets the user pick one actual column and one or more prediction columns, then computes the
' checked per-row error measures for each prediction. The data comes from the grid of a
' frmPermutation passed in `frm`, or otherwise from a caller-supplied `dtVariables`. Load fills
' the variable list and the actual-variable combo with column names, so list positions double as
' column indexes. Load Predictions copies the selection into `lstPredictionIndexes` and locks the
' list until Reset. OK reads values down each column, calls the matching R_Func_ routine for each
' checked measure, and sends the results to any mix of three outputs: appended grid columns, one
' exported file per measure, or a new grid form.
Imports System.Text
Public Class frmLocalErrorsDialog
    ''' <summary>
    ''' Localized UI strings read by index: 9 is the export-done prefix, 10, 11, 12 and 24 are
    ''' validation messages, and 25 and 26 are the two captions of the select/deselect toggle
    ''' button.
    ''' </summary>
    Public strLanguage_LocalErrorsDialog() As String
    Public strLanguage_LocalErrorsDialog_Tips() As String
    ''' <summary>
    ''' When set before the dialog is shown, the grid `frm.dgvData` is the data source and takes
    ''' priority over a supplied `dtVariables`.
    ''' </summary>
    Public frm As frmPermutation = Nothing
    ''' <summary>
    ''' In the grid case this is the grid's own bound DataTable, not a copy, so appending columns to
    ''' it changes the grid's data. Otherwise it is the caller's table, and Load closes the dialog
    ''' unless it has at least one column and one row.
    ''' </summary>
    Public dtVariables As DataTable
    ''' <summary>
    ''' Positions in lsbVariables that Load selects once the names are listed. An index outside the
    ''' list throws inside Load's Try and ends in a crash file.
    ''' </summary>
    Public IndexesToBeSelectedByDefault As List(Of Integer) = New List(Of Integer)()
    ''' <summary>
    ''' Listed in lsbVariables and copied into cbActualDependentVariable, so a list position equals
    ''' the column index in the grid or in dtVariables. SelectedIndex and lstPredictionIndexes are
    ''' later used directly as column indexes.
    ''' </summary>
    Private ColumnNames As List(Of String) = New List(Of String)()
    ''' <summary>
    ''' Column indexes of the loaded predictions, in ascending SelectedIndices order. The grid path
    ''' uses them to select grid columns, and the table path uses them to read dtVariables.
    ''' </summary>
    Private lstPredictionIndexes As List(Of Integer) = New List(Of Integer)()

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Only closes the form. A Cancel that happens after OK has appended columns does not undo
        ' them.
        Me.Close()
    End Sub

    Private Sub chkAppendToDatagrid_SizeChanged(sender As Object, e As EventArgs) Handles chkAppendToDatagrid.SizeChanged
        ' Keeps chkCreateNewSheet 10 pixels to the right of chkAppendToDatagrid whenever the
        ' latter's size changes, for example when localized text makes it wider. Moving the next
        ' box can trigger its own SizeChanged handler, so the three boxes reflow as a chain.
        Me.chkCreateNewSheet.Location = New Point(chkAppendToDatagrid.Location.X + chkAppendToDatagrid.Width + 10, chkCreateNewSheet.Location.Y)
    End Sub

    Private Sub chkCreateNewSheet_SizeChanged(sender As Object, e As EventArgs) Handles chkCreateNewSheet.SizeChanged
        ' Second link of the checkbox chain: chkExportToFile follows chkCreateNewSheet at a
        ' 10-pixel gap.
        Me.chkExportToFile.Location = New Point(chkCreateNewSheet.Location.X + chkCreateNewSheet.Width + 10, chkExportToFile.Location.Y)
    End Sub

    Private Sub chkExportToFile_SizeChanged(sender As Object, e As EventArgs) Handles chkExportToFile.SizeChanged
        If gbOptions.Visible Then
            ' Needed width is twice the group box offset, plus the right edge of chkExportToFile,
            ' plus chkAppendToDatagrid's left margin as a right margin. For example, gbOptions at
            ' X=12, chkExportToFile at X=300 with width 90, and chkAppendToDatagrid at X=6 give
            ' 24+300+90+6 = 420.
            Dim intFormWidth As Integer = 2 * gbOptions.Location.X + chkExportToFile.Location.X + chkExportToFile.Width + chkAppendToDatagrid.Location.X
            ' The form is only widened, never narrowed, so shorter translated text leaves the
            ' earlier width in place.
            If intFormWidth > Me.Width Then
                Me.Width = intFormWidth
            End If
        End If
    End Sub

    Private Sub btnLoadPredictions_Click(sender As Object, e As EventArgs) Handles btnLoadPredictions.Click
        LoadVariablesToLsbPredictions()
    End Sub

    Private Sub LoadVariablesToLsbPredictions()
        ' An empty selection does nothing: the list stays unlocked and the accept button stays
        ' unchanged.
        If Me.lsbVariables.SelectedIndices.Count > 0 Then
            ' Disabling the button and the list freezes the selection, so the names in
            ' lsbPredictions and the indexes in lstPredictionIndexes stay aligned with it until
            ' Reset re-enables both.
            Me.btnLoadPredictions.Enabled = False
            Me.lsbVariables.Enabled = False
            Me.lsbPredictions.Items.Clear()
            Me.lstPredictionIndexes.Clear()
            ' Items and indices are read at the same position, so lsbPredictions(i) is always the
            ' name of column lstPredictionIndexes(i).
            For intActualIndex = 0 To Me.lsbVariables.SelectedIndices.Count - 1
                Me.lsbPredictions.Items.Add(Me.lsbVariables.SelectedItems(intActualIndex))
                Me.lstPredictionIndexes.Add(Me.lsbVariables.SelectedIndices(intActualIndex))
            Next
            ' After predictions are loaded, Enter triggers OK instead of Load Predictions. Reset
            ' switches it back.
            Me.AcceptButton = btnOK
        End If
    End Sub

    ''' <summary>
    ''' One handler for all seven measure boxes keeps the toggle button's caption consistent with
    ''' their state. The caption is also what btnDeSelectAll_Click compares against to decide which
    ''' way to toggle.
    ''' </summary>
    Private Sub chkMRE_CheckedChanged(sender As Object, e As EventArgs) Handles chkMRE.CheckedChanged, chkMER.CheckedChanged, _
        chkAE.CheckedChanged, chkRES.CheckedChanged, chkSQE.CheckedChanged, chkZratio.CheckedChanged, chkOverUnderEstimation.CheckedChanged
        ' Caption 26 is shown only when every one of the seven boxes is checked. Any unchecked
        ' box, including the intermediate states while the toggle sets them one by one, gives
        ' caption 25.
        If chkMRE.Checked AndAlso chkMER.Checked AndAlso chkAE.Checked AndAlso chkRES.Checked AndAlso chkSQE.Checked AndAlso chkZratio.Checked AndAlso chkOverUnderEstimation.Checked Then
            btnDeSelectAll.Text = strLanguage_LocalErrorsDialog(26)
        Else
            btnDeSelectAll.Text = strLanguage_LocalErrorsDialog(25)
        End If
    End Sub

    Private Sub frmLocalErrorsDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Localized text is applied before the skin and the data, so the SizeChanged layout
            ' handlers run with the final captions.
            modChangeLanguage.LocalErrorsDialog_Language(Me)
            modSkin.frmSkin(Me, True, Nothing)
            ' Two sources are possible: the caller's grid, used whenever `frm` is set, or else a
            ' non-empty `dtVariables`. With neither, the dialog closes at once.
            If Not Me.frm Is Nothing Then
                For intActualColumn = 0 To frm.dgvData.ColumnCount - 1
                    ' Header text, not the bound column name, is listed, so list position i is
                    ' grid column i.
                    Me.ColumnNames.Add(frm.dgvData.Columns(intActualColumn).HeaderText)
                Next
                ' The names are added as items rather than bound: under Mono a bound list selects
                ' its first item whenever its selection is emptied, which would add the actual column
                ' to the predictions.
                Me.lsbVariables.Items.AddRange(Me.ColumnNames.ToArray)
                ' Clearing makes the defaults below the only selection.
                Me.lsbVariables.ClearSelected()
                ' Anything other than a DataTable source leaves dtVariables as a new empty table, and
                ' the grid's own data has no table to append to.
                If Not frm.dgvData.DataSource Is Nothing AndAlso TypeOf frm.dgvData.DataSource Is DataTable Then
                    Me.dtVariables = DirectCast(frm.dgvData.DataSource, DataTable)
                Else
                    Me.dtVariables = New DataTable()
                    Me.chkAppendToDatagrid.Enabled = False
                End If
            ElseIf Not Me.dtVariables Is Nothing AndAlso dtVariables.Columns.Count > 0 AndAlso dtVariables.Rows.Count > 0 Then
                ' Append is disabled because this path has no grid to rebind after new columns are
                ' added.
                Me.chkAppendToDatagrid.Enabled = False
                For intActualColumn = 0 To dtVariables.Columns.Count - 1
                    Me.ColumnNames.Add(dtVariables.Columns(intActualColumn).ColumnName)
                Next
                Me.lsbVariables.Items.AddRange(Me.ColumnNames.ToArray)
                Me.lsbVariables.ClearSelected()
            Else
                ' Close is followed by Exit Sub so the combo and default selections below are not
                ' set up on a dialog with no columns.
                Me.Close()
                Exit Sub
            End If

            ' The combo box gets its own array copy rather than ColumnNames itself. The list box
            ' holds the names as items, so the combo's CurrencyManager is the only one on them.
            Dim ActualDependentVariableNames As String() = New String(ColumnNames.Count - 1) {}
            Me.ColumnNames.CopyTo(ActualDependentVariableNames)
            Me.cbActualDependentVariable.DataSource = ActualDependentVariableNames
            ' Binding an array to a ComboBox selects its first item, so the text and index are
            ' cleared to make the user choose the actual column explicitly.
            Me.cbActualDependentVariable.Text = ""
            Me.cbActualDependentVariable.SelectedIndex = -1

            For Each intActualIndex In Me.IndexesToBeSelectedByDefault
                ' Defaults are applied last, after ClearSelected, so they form the whole initial
                ' selection. They only select items; predictions are not loaded until the button
                ' is pressed.
                Me.lsbVariables.SetSelected(intActualIndex, True)
            Next

        Catch ex As Exception
            ' Any failure during setup is reported through a crash file, and the dialog stays open
            ' with whatever was filled in.
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the output in four stages: validate, gather values, compute each checked measure,
    ''' then write each checked output. The outer Catch restores the grid binding if anything fails.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' Checks run in this order: an actual column is chosen, predictions are loaded, at
            ' least one measure is checked, at least one output is checked. Each failure shows its
            ' own localized message from the Else chain at the end.
            If Me.cbActualDependentVariable.SelectedIndex <> -1 AndAlso Me.cbActualDependentVariable.Text <> "" Then
                If Me.lsbPredictions.Items.Count > 0 Then
                    If chkAE.Checked OrElse chkMER.Checked OrElse chkMRE.Checked OrElse chkOverUnderEstimation.Checked OrElse chkRES.Checked OrElse chkSQE.Checked OrElse chkZratio.Checked Then
                        If chkAppendToDatagrid.Checked OrElse chkCreateNewSheet.Checked OrElse chkExportToFile.Checked Then
                            ' OK is disabled so a second click cannot start a run while the file
                            ' dialogs are open. It is re-enabled at the end and in the Catch.
                            btnOK.Enabled = False
                            Dim intNumberOfPredictions As Integer = Me.lstPredictionIndexes.Count
                            If Not Me.frm Is Nothing Then
                                ' The prediction columns are selected in the grid so the value
                                ' loop below can read them through SelectedColumns. This relies on
                                ' the grid being in a column-selection mode.
                                frm.dgvData.ClearSelection()
                                For Each intPredictionIndex In Me.lstPredictionIndexes
                                    frm.dgvData.Columns(intPredictionIndex).Selected = True
                                Next
                            End If
                            Dim selectedActual As New List(Of Double)
                            Dim selectedPredictions As New List(Of List(Of Double))
                            Dim selectedMREcolumnNames As New List(Of String)
                            Dim selectedAEcolumnNames As New List(Of String)
                            Dim selectedMERcolumnNames As New List(Of String)
                            Dim selectedOVEREcolumnNames As New List(Of String)
                            Dim selectedRESIDcolumnNames As New List(Of String)
                            Dim selectedSQEcolumnNames As New List(Of String)
                            Dim selectedzRATIOcolumnNames As New List(Of String)

                            If Not Me.frm Is Nothing Then
                                ' RowCount - 2 leaves out the grid's last row. Reading stops at
                                ' the first DBNull or blank cell, so values "3", " ", "5" yield
                                ' only 3.
                                For dgvRow = 0 To frm.dgvData.RowCount - 2
                                    ' Blank means empty after all spaces are removed, so a cell of
                                    ' "  " also ends the column.
                                    If IsDBNull(frm.dgvData.Rows(dgvRow).Cells(cbActualDependentVariable.SelectedIndex).Value) OrElse frm.dgvData.Rows(dgvRow).Cells(cbActualDependentVariable.SelectedIndex).Value.ToString.Replace(" ", "").Equals("") Then
                                        Exit For
                                    End If
                                    ' The cell's Value is an Object that is converted to Double
                                    ' when added. Text that cannot convert throws into the outer
                                    ' Catch.
                                    selectedActual.Add(frm.dgvData.Rows(dgvRow).Cells(cbActualDependentVariable.SelectedIndex).Value)
                                Next
                            Else
                                For dtRow = 0 To dtVariables.Rows.Count - 1
                                    ' The table path uses the same stop rule, at the first DBNull
                                    ' or space-only cell, and reads every row.
                                    If IsDBNull(dtVariables.Rows(dtRow)(cbActualDependentVariable.SelectedIndex)) OrElse dtVariables.Rows(dtRow)(cbActualDependentVariable.SelectedIndex).ToString.Replace(" ", "").Equals("") Then
                                        Exit For
                                    End If
                                    selectedActual.Add(CDbl(dtVariables.Rows(dtRow)(cbActualDependentVariable.SelectedIndex)))
                                Next
                            End If


                            ' Output names are the measure prefix plus the prediction column's
                            ' header. For example, a column "Est1" gives "MRE.Est1", "AE.Est1",
                            ' "MER.Est1", "OE.Est1", "Res.Est1", "SQE.Est1" and "ZR.Est1".
                            If Not Me.frm Is Nothing Then
                                For intSelectedColumn = 0 To frm.dgvData.SelectedColumns.Count - 1
                                    selectedPredictions.Add(New List(Of Double))
                                    selectedMREcolumnNames.Add("MRE." & frm.dgvData.SelectedColumns(intSelectedColumn).HeaderText)
                                    selectedAEcolumnNames.Add("AE." & frm.dgvData.SelectedColumns(intSelectedColumn).HeaderText)
                                    selectedMERcolumnNames.Add("MER." & frm.dgvData.SelectedColumns(intSelectedColumn).HeaderText)
                                    selectedOVEREcolumnNames.Add("OE." & frm.dgvData.SelectedColumns(intSelectedColumn).HeaderText)
                                    selectedRESIDcolumnNames.Add("Res." & frm.dgvData.SelectedColumns(intSelectedColumn).HeaderText)
                                    selectedSQEcolumnNames.Add("SQE." & frm.dgvData.SelectedColumns(intSelectedColumn).HeaderText)
                                    selectedzRATIOcolumnNames.Add("ZR." & frm.dgvData.SelectedColumns(intSelectedColumn).HeaderText)
                                Next
                                ' Each prediction column is read with the same first-blank stop
                                ' rule as the actual column. selectedPredictions(i) pairs by
                                ' position with entry i of every name list.
                                For intSelectedColumn = 0 To frm.dgvData.SelectedColumns.Count - 1
                                    For dgvRow = 0 To frm.dgvData.RowCount - 2
                                        If IsDBNull(frm.dgvData.Rows(dgvRow).Cells(frm.dgvData.SelectedColumns(intSelectedColumn).Index).Value) OrElse frm.dgvData.Rows(dgvRow).Cells(frm.dgvData.SelectedColumns(intSelectedColumn).Index).Value.ToString.Replace(" ", "").Equals("") Then
                                            Exit For
                                        End If
                                        selectedPredictions(intSelectedColumn).Add(frm.dgvData.Rows(dgvRow).Cells(frm.dgvData.SelectedColumns(intSelectedColumn).Index).Value)
                                    Next
                                Next
                            Else
                                ' Without a grid, the prediction order is lstPredictionIndexes'
                                ' order, that is, ascending list positions.
                                For intLstColumn = 0 To intNumberOfPredictions - 1
                                    selectedPredictions.Add(New List(Of Double))
                                    selectedMREcolumnNames.Add("MRE." & dtVariables.Columns.Item(lstPredictionIndexes(intLstColumn)).ColumnName)
                                    selectedAEcolumnNames.Add("AE." & dtVariables.Columns.Item(lstPredictionIndexes(intLstColumn)).ColumnName)
                                    selectedMERcolumnNames.Add("MER." & dtVariables.Columns.Item(lstPredictionIndexes(intLstColumn)).ColumnName)
                                    selectedOVEREcolumnNames.Add("OE." & dtVariables.Columns.Item(lstPredictionIndexes(intLstColumn)).ColumnName)
                                    selectedRESIDcolumnNames.Add("Res." & dtVariables.Columns.Item(lstPredictionIndexes(intLstColumn)).ColumnName)
                                    selectedSQEcolumnNames.Add("SQE." & dtVariables.Columns.Item(lstPredictionIndexes(intLstColumn)).ColumnName)
                                    selectedzRATIOcolumnNames.Add("ZR." & dtVariables.Columns.Item(lstPredictionIndexes(intLstColumn)).ColumnName)
                                Next

                                For intlstColumn = 0 To intNumberOfPredictions - 1
                                    For dtRow = 0 To dtVariables.Rows.Count - 1
                                        If IsDBNull(dtVariables.Rows(dtRow)(lstPredictionIndexes(intlstColumn))) OrElse dtVariables.Rows(dtRow)(lstPredictionIndexes(intlstColumn)).ToString.Replace(" ", "").Equals("") Then
                                            Exit For
                                        End If
                                        selectedPredictions(intlstColumn).Add(CDbl(dtVariables.Rows(dtRow)(lstPredictionIndexes(intlstColumn))))
                                    Next
                                Next
                            End If

                            ' Unchecked measures keep these empty lists. Every later use of a list
                            ' is guarded by the same checkbox, so an empty list is never written
                            ' out.
                            Dim lstRDoubleArray_Predicted_MRE As New List(Of Double())
                            Dim lstRDoubleArray_Predicted_MER As New List(Of Double())
                            Dim lstRDoubleArray_Predicted_AE As New List(Of Double())
                            Dim lstRDoubleArray_Predicted_RESID As New List(Of Double())
                            Dim lstRDoubleArray_Predicted_SQE As New List(Of Double())
                            Dim lstRDoubleArray_Predicted_zRATIO As New List(Of Double())
                            Dim lstRDoubleArray_Predicted_OVEREstimation As New List(Of Double())

                            ' The same actual array and all prediction lists go to each checked
                            ' R_Func_ routine, and its result is kept for the outputs below.
                            If chkMRE.Checked Then
                                lstRDoubleArray_Predicted_MRE = R_Func_MRE(selectedActual.ToArray(), selectedPredictions)
                            End If
                            If chkMER.Checked Then
                                lstRDoubleArray_Predicted_MER = R_Func_MER(selectedActual.ToArray(), selectedPredictions)
                            End If
                            If chkAE.Checked Then
                                lstRDoubleArray_Predicted_AE = R_Func_AE(selectedActual.ToArray(), selectedPredictions)
                            End If

                            If chkRES.Checked Then
                                lstRDoubleArray_Predicted_RESID = R_Func_RES(selectedActual.ToArray(), selectedPredictions)
                            End If

                            If chkSQE.Checked Then
                                lstRDoubleArray_Predicted_SQE = R_Func_SQE(selectedActual.ToArray(), selectedPredictions)
                            End If

                            If chkZratio.Checked Then
                                lstRDoubleArray_Predicted_zRATIO = R_Func_zRatio(selectedActual.ToArray(), selectedPredictions)
                            End If

                            If chkOverUnderEstimation.Checked Then
                                lstRDoubleArray_Predicted_OVEREstimation = R_Func_OverUnderEstimation(selectedActual.ToArray(), selectedPredictions)
                            End If

                            If chkAppendToDatagrid.Checked Then
                                ' The grid is detached while columns are added to dtVariables and
                                ' rebound afterwards. Append is only reachable with frm set and
                                ' a bound DataTable, because the checkbox is disabled otherwise.
                                frm.dgvData.DataSource = Nothing
                                If chkMRE.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtVariables, selectedMREcolumnNames, lstRDoubleArray_Predicted_MRE)
                                End If

                                If chkMER.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtVariables, selectedMERcolumnNames, lstRDoubleArray_Predicted_MER)
                                End If

                                If chkAE.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtVariables, selectedAEcolumnNames, lstRDoubleArray_Predicted_AE)
                                End If

                                If chkRES.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtVariables, selectedRESIDcolumnNames, lstRDoubleArray_Predicted_RESID)
                                End If

                                If chkSQE.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtVariables, selectedSQEcolumnNames, lstRDoubleArray_Predicted_SQE)
                                End If

                                If chkZratio.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtVariables, selectedzRATIOcolumnNames, lstRDoubleArray_Predicted_zRATIO)
                                End If

                                If chkOverUnderEstimation.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtVariables, selectedOVEREcolumnNames, lstRDoubleArray_Predicted_OVEREstimation)
                                End If

                                ' DataGridView refuses FullColumnSelect while any column is
                                ' sortable, and rebinding creates columns with automatic sorting.
                                ' So the grid is bound in CellSelect mode, sorting is turned off
                                ' on every column, and only then is column selection restored.
                                frm.dgvData.SelectionMode = DataGridViewSelectionMode.CellSelect
                                frm.dgvData.DataSource = dtVariables
                                For intColumn = 0 To frm.dgvData.ColumnCount - 1
                                    frm.dgvData.Columns(intColumn).SortMode = DataGridViewColumnSortMode.NotSortable
                                Next
                                frm.dgvData.SelectionMode = DataGridViewSelectionMode.FullColumnSelect
                            End If

                            If chkExportToFile.Checked Then
                                ' This inner Try means a failed export stops the remaining exports
                                ' but not the new-sheet output that follows. The error is still
                                ' written to a crash file.
                                Try
                                    ' Each checked measure gets its own save dialog, in the same
                                    ' measure order as the append. Cancelling one dialog skips
                                    ' only that measure's file.
                                    If chkMRE.Checked Then
                                        Me.sfdExport.FileName = ""
                                        Me.sfdExport.InitialDirectory = strDataDir
                                        Me.sfdExport.DefaultExt = ".RecC"
                                        ' The suggested name is the measure, the date parts and
                                        ' the hour.minute, with no zero padding, so 9:05 gives
                                        ' "9.5".
                                        Me.sfdExport.FileName = "MRE " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
                                        Me.sfdExport.Filter = "StatREC File|*.RecC|Comma Separated File|*.csv|Text Files|*.txt|All Files|*.*"
                                        If Me.sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                            Dim strDelimiter As String = ""
                                            ' The comparison is case-insensitive through ToLower,
                                            ' and only a .csv name switches the delimiter to a
                                            ' comma. Every other extension passes the empty
                                            ' delimiter to ArrayBox along with vbTab.
                                            If Me.sfdExport.FileName.ToLower.EndsWith(".csv") Then
                                                strDelimiter = ","
                                            End If
                                            Dim sblWriteContent As New StringBuilder()
                                            ' The file gets one header line of the output column
                                            ' names, followed by the measure values written by the
                                            ' ArrayBox overload for lists of arrays.
                                            sblWriteContent.AppendLine(ArrayBox(Of String)(False, strDelimiter, 0, True, selectedMREcolumnNames, False, vbTab))
                                            sblWriteContent.Append(ArrayBox(strDelimiter, lstRDoubleArray_Predicted_MRE, True, vbTab))
                                            WriteText(Me.sfdExport.FileName, sblWriteContent.ToString, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                                            ' The confirmation message is localized string 9
                                            ' followed by the chosen path.
                                            MsgBox(strLanguage_LocalErrorsDialog(9) & sfdExport.FileName, MsgBoxStyle.Information)
                                        End If
                                    End If

                                    ' The MER export follows the same steps as the MRE export,
                                    ' with its own file name prefix, names and values.
                                    If chkMER.Checked Then
                                        Me.sfdExport.FileName = ""
                                        Me.sfdExport.InitialDirectory = strDataDir
                                        Me.sfdExport.DefaultExt = ".RecC"
                                        Me.sfdExport.FileName = "MER " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
                                        Me.sfdExport.Filter = "StatREC File|*.RecC|Comma Separated File|*.csv|Text Files|*.txt|All Files|*.*"
                                        If Me.sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                            Dim strDelimiter As String = ""
                                            If Me.sfdExport.FileName.ToLower.EndsWith(".csv") Then
                                                strDelimiter = ","
                                            End If
                                            Dim sblWriteContent As New StringBuilder()
                                            sblWriteContent.AppendLine(ArrayBox(Of String)(False, strDelimiter, 0, True, selectedMERcolumnNames, False, vbTab))
                                            sblWriteContent.Append(ArrayBox(strDelimiter, lstRDoubleArray_Predicted_MER, True, vbTab))
                                            WriteText(Me.sfdExport.FileName, sblWriteContent.ToString, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                                            MsgBox(strLanguage_LocalErrorsDialog(9) & sfdExport.FileName, MsgBoxStyle.Information)
                                        End If
                                    End If

                                    ' The AE export follows the same steps, with its own file name
                                    ' prefix, names and values.
                                    If chkAE.Checked Then
                                        Me.sfdExport.FileName = ""
                                        Me.sfdExport.InitialDirectory = strDataDir
                                        Me.sfdExport.DefaultExt = ".RecC"
                                        Me.sfdExport.FileName = "AE " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
                                        Me.sfdExport.Filter = "StatREC File|*.RecC|Comma Separated File|*.csv|Text Files|*.txt|All Files|*.*"
                                        If Me.sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                            Dim strDelimiter As String = ""
                                            If Me.sfdExport.FileName.ToLower.EndsWith(".csv") Then
                                                strDelimiter = ","
                                            End If
                                            Dim sblWriteContent As New StringBuilder()
                                            sblWriteContent.AppendLine(ArrayBox(Of String)(False, strDelimiter, 0, True, selectedAEcolumnNames, False, vbTab))
                                            sblWriteContent.Append(ArrayBox(strDelimiter, lstRDoubleArray_Predicted_AE, True, vbTab))
                                            WriteText(Me.sfdExport.FileName, sblWriteContent.ToString, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                                            MsgBox(strLanguage_LocalErrorsDialog(9) & sfdExport.FileName, MsgBoxStyle.Information)
                                        End If

                                    End If

                                    ' The RES export follows the same steps, using the "Res."
                                    ' names and the residual results.
                                    If chkRES.Checked Then
                                        Me.sfdExport.FileName = ""
                                        Me.sfdExport.InitialDirectory = strDataDir
                                        Me.sfdExport.DefaultExt = ".RecC"
                                        Me.sfdExport.FileName = "RES " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
                                        Me.sfdExport.Filter = "StatREC File|*.RecC|Comma Separated File|*.csv|Text Files|*.txt|All Files|*.*"
                                        If Me.sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                            Dim strDelimiter As String = ""
                                            If Me.sfdExport.FileName.ToLower.EndsWith(".csv") Then
                                                strDelimiter = ","
                                            End If
                                            Dim sblWriteContent As New StringBuilder()
                                            sblWriteContent.AppendLine(ArrayBox(Of String)(False, strDelimiter, 0, True, selectedRESIDcolumnNames, False, vbTab))
                                            sblWriteContent.Append(ArrayBox(strDelimiter, lstRDoubleArray_Predicted_RESID, True, vbTab))
                                            WriteText(Me.sfdExport.FileName, sblWriteContent.ToString, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                                            MsgBox(strLanguage_LocalErrorsDialog(9) & sfdExport.FileName, MsgBoxStyle.Information)
                                        End If
                                    End If

                                    ' The SQE export follows the same steps, with its own file
                                    ' name prefix, names and values.
                                    If chkSQE.Checked Then
                                        Me.sfdExport.FileName = ""
                                        Me.sfdExport.InitialDirectory = strDataDir
                                        Me.sfdExport.DefaultExt = ".RecC"
                                        Me.sfdExport.FileName = "SQE " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
                                        Me.sfdExport.Filter = "StatREC File|*.RecC|Comma Separated File|*.csv|Text Files|*.txt|All Files|*.*"
                                        If Me.sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                            Dim strDelimiter As String = ""
                                            If Me.sfdExport.FileName.ToLower.EndsWith(".csv") Then
                                                strDelimiter = ","
                                            End If
                                            Dim sblWriteContent As New StringBuilder()
                                            sblWriteContent.AppendLine(ArrayBox(Of String)(False, strDelimiter, 0, True, selectedSQEcolumnNames, False, vbTab))
                                            sblWriteContent.Append(ArrayBox(strDelimiter, lstRDoubleArray_Predicted_SQE, True, vbTab))
                                            WriteText(Me.sfdExport.FileName, sblWriteContent.ToString, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                                            MsgBox(strLanguage_LocalErrorsDialog(9) & sfdExport.FileName, MsgBoxStyle.Information)
                                        End If
                                    End If

                                    ' The zRatio export follows the same steps, using the "ZR."
                                    ' names.
                                    If chkZratio.Checked Then
                                        Me.sfdExport.FileName = ""
                                        Me.sfdExport.InitialDirectory = strDataDir
                                        Me.sfdExport.DefaultExt = ".RecC"
                                        Me.sfdExport.FileName = "zRatio " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
                                        Me.sfdExport.Filter = "StatREC File|*.RecC|Comma Separated File|*.csv|Text Files|*.txt|All Files|*.*"
                                        If Me.sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                            Dim strDelimiter As String = ""
                                            If Me.sfdExport.FileName.ToLower.EndsWith(".csv") Then
                                                strDelimiter = ","
                                            End If
                                            Dim sblWriteContent As New StringBuilder()
                                            sblWriteContent.AppendLine(ArrayBox(Of String)(False, strDelimiter, 0, True, selectedzRATIOcolumnNames, False, vbTab))
                                            sblWriteContent.Append(ArrayBox(strDelimiter, lstRDoubleArray_Predicted_zRATIO, True, vbTab))
                                            WriteText(Me.sfdExport.FileName, sblWriteContent.ToString, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                                            MsgBox(strLanguage_LocalErrorsDialog(9) & sfdExport.FileName, MsgBoxStyle.Information)
                                        End If
                                    End If

                                    ' The over/under-estimation export follows the same steps,
                                    ' using the "OE." names.
                                    If chkOverUnderEstimation.Checked Then
                                        Me.sfdExport.FileName = ""
                                        Me.sfdExport.InitialDirectory = strDataDir
                                        Me.sfdExport.DefaultExt = ".RecC"
                                        Me.sfdExport.FileName = "OverUnderEstimation " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
                                        Me.sfdExport.Filter = "StatREC File|*.RecC|Comma Separated File|*.csv|Text Files|*.txt|All Files|*.*"
                                        If Me.sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                            Dim strDelimiter As String = ""
                                            If Me.sfdExport.FileName.ToLower.EndsWith(".csv") Then
                                                strDelimiter = ","
                                            End If
                                            Dim sblWriteContent As New StringBuilder()
                                            sblWriteContent.AppendLine(ArrayBox(Of String)(False, strDelimiter, 0, True, selectedOVEREcolumnNames, False, vbTab))
                                            sblWriteContent.Append(ArrayBox(strDelimiter, lstRDoubleArray_Predicted_OVEREstimation, True, vbTab))
                                            WriteText(Me.sfdExport.FileName, sblWriteContent.ToString, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                                            MsgBox(strLanguage_LocalErrorsDialog(9) & sfdExport.FileName, MsgBoxStyle.Information)
                                        End If
                                    End If
                                Catch ex As Exception
                                    CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
                                End Try
                            End If

                            If chkCreateNewSheet.Checked Then
                                ' The new sheet gets a fresh table that holds only the measure
                                ' columns, with no actual or prediction values, added in the same
                                ' measure order as the other outputs.
                                Dim dtLocalErrors As DataTable = New DataTable("NewDatatable")
                                Dim newForm As frmDataGridView = New frmDataGridView
                                If chkMRE.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtLocalErrors, selectedMREcolumnNames, lstRDoubleArray_Predicted_MRE)
                                End If

                                If chkMER.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtLocalErrors, selectedMERcolumnNames, lstRDoubleArray_Predicted_MER)
                                End If

                                If chkAE.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtLocalErrors, selectedAEcolumnNames, lstRDoubleArray_Predicted_AE)
                                End If

                                If chkRES.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtLocalErrors, selectedRESIDcolumnNames, lstRDoubleArray_Predicted_RESID)
                                End If

                                If chkSQE.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtLocalErrors, selectedSQEcolumnNames, lstRDoubleArray_Predicted_SQE)
                                End If

                                If chkZratio.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtLocalErrors, selectedzRATIOcolumnNames, lstRDoubleArray_Predicted_zRATIO)
                                End If

                                If chkOverUnderEstimation.Checked Then
                                    AppendWholeColumnsToDatatable(Of Double)(dtLocalErrors, selectedOVEREcolumnNames, lstRDoubleArray_Predicted_OVEREstimation)
                                End If

                                ' CellSelect is set before binding, and sorting is turned off on
                                ' each generated column. Unlike the append path, this grid stays
                                ' in CellSelect mode.
                                newForm.dgvDataGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                                newForm.dgvDataGrid.DataSource = dtLocalErrors
                                If newForm.dgvDataGrid.ColumnCount > 0 Then
                                    For intColumn = 0 To newForm.dgvDataGrid.ColumnCount - 1
                                        newForm.dgvDataGrid.Columns(intColumn).SortMode = DataGridViewColumnSortMode.NotSortable
                                    Next
                                End If

                                ' The new form is shown first and then resized, so the size fits
                                ' its bound columns.
                                ShowForm(newForm, Nothing, False, 0, 0)
                                ResizeFormHeight(newForm)
                                ResizeFormWidth(newForm)
                            End If

                            btnOK.Enabled = True
                            ' Setting OK before Close lets a caller using ShowDialog tell a
                            ' completed run apart from Cancel.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            ' Message 11 has its "{btnCancel}" placeholder replaced with the
                            ' Cancel button's caption as returned by RemCtrHotLetter.
                            MsgBox(strLanguage_LocalErrorsDialog(11).Replace("{btnCancel}", RemCtrHotLetter(btnCancel)), MsgBoxStyle.Exclamation)
                        End If
                    Else
                        MsgBox(strLanguage_LocalErrorsDialog(24), MsgBoxStyle.Exclamation)
                    End If
                Else
                    MsgBox(strLanguage_LocalErrorsDialog(10), MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox(strLanguage_LocalErrorsDialog(12), MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            ' TopMost is cleared so the crash message is not hidden behind this dialog.
            Me.TopMost = False
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
            btnOK.Enabled = True
            ' If the failure came after the append step detached the grid, the grid is rebound to
            ' dtVariables with the same CellSelect, no-sort and FullColumnSelect sequence used on
            ' success.
            If Not Me.frm Is Nothing Then
                frm.dgvData.SelectionMode = DataGridViewSelectionMode.CellSelect
                frm.dgvData.DataSource = dtVariables
                For intColumn = 0 To frm.dgvData.ColumnCount - 1
                    frm.dgvData.Columns(intColumn).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                frm.dgvData.SelectionMode = DataGridViewSelectionMode.FullColumnSelect
                ' Re-runs the prediction load from lsbVariables' still-held selection, which
                ' rebuilds lsbPredictions and lstPredictionIndexes and relocks the list.
                LoadVariablesToLsbPredictions()
            End If
        End Try
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Reset undoes the Load Predictions lock: it clears the selection, both prediction stores
        ' and the actual choice, then re-enables choosing.
        Me.lsbVariables.ClearSelected()
        Me.lsbPredictions.Items.Clear()
        Me.lstPredictionIndexes.Clear()
        Me.btnLoadPredictions.Enabled = True
        Me.lsbVariables.Enabled = True
        Me.cbActualDependentVariable.Text = ""
        Me.cbActualDependentVariable.SelectedIndex = -1
        ' Enter goes back to loading predictions, which mirrors the switch to OK made when
        ' predictions are loaded.
        Me.AcceptButton = btnLoadPredictions
        ' DialogResult stays None, so a modal dialog stays open after Reset.
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    Private Sub btnDeSelectAll_Click(sender As Object, e As EventArgs) Handles btnDeSelectAll.Click
        ' Which way to toggle is decided by comparing the caption with localized strings 25 and
        ' 26, so the caption must always hold one of them. chkMRE_CheckedChanged keeps it that
        ' way.
        If btnDeSelectAll.Text = strLanguage_LocalErrorsDialog(25) Then
            ' Each assignment fires the shared CheckedChanged handler, which may rewrite the
            ' caption partway through. The caption is set explicitly once all seven boxes are set.
            Me.chkAE.Checked = True
            Me.chkMER.Checked = True
            Me.chkMRE.Checked = True
            Me.chkOverUnderEstimation.Checked = True
            Me.chkRES.Checked = True
            Me.chkSQE.Checked = True
            Me.chkZratio.Checked = True
            btnDeSelectAll.Text = strLanguage_LocalErrorsDialog(26)
        ElseIf btnDeSelectAll.Text = strLanguage_LocalErrorsDialog(26) Then
            Me.chkAE.Checked = False
            Me.chkMER.Checked = False
            Me.chkMRE.Checked = False
            Me.chkOverUnderEstimation.Checked = False
            Me.chkRES.Checked = False
            Me.chkSQE.Checked = False
            Me.chkZratio.Checked = False
            btnDeSelectAll.Text = strLanguage_LocalErrorsDialog(25)
        End If
    End Sub

    Private Sub btnDeSelectAll_SizeChanged(sender As Object, e As EventArgs) Handles btnDeSelectAll.SizeChanged
        ' Keeps the button right-aligned in gbLocalErrors with a 5-pixel margin. For example, a
        ' group width of 400 and a button width of 100 give X = 295.
        Me.btnDeSelectAll.Location = New Point(gbLocalErrors.Width - btnDeSelectAll.Width - 5, btnDeSelectAll.Location.Y)
    End Sub
End Class
