' Lets the user pick one column of a grid or data table as the actual dependent variable, sends
' that column's values to R_Func_EstimateEffort, and delivers the resulting "Mean Model" column by
' appending it to the table, showing it in a new grid form or writing it to a file. Load fills
' ColumnNames from dgv headers, or else from dtVariables columns. The list box and the combo both
' draw on ColumnNames, with the combo shifted by one because its first entry is a prompt string.
' The caller must set dgv or dtVariables, and strLanguage_MeanModelDialog, before the form loads.
Imports System.Text

Public Class frmMeanModelDialog

    Public strLanguage_MeanModelDialog() As String
    Public dgv As DataGridView
    Public dtVariables As DataTable
    Public IndexesToBeSelectedByDefault As New List(Of Integer)
    Public ExportationGroupEnabled As Boolean = False
    ''' <summary>
    ''' Filled once in Load and reused by Reset to rebind the list box, so it must keep the same
    ''' order as the combo entries after the prompt.
    ''' </summary>
    Dim ColumnNames As New List(Of String)
#Region " Mean Model Selection Dialog "
    '###########################################################################################################################
    'EXECUTE THE MEAN MODEL SELECTION DIALOG
    'SIZE :
    '     Height = 275
    '     Width  = 445

    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click

        Close()

    End Sub

    Private Sub btnLoadActualDependentVariable_Click(sender As Object, e As EventArgs) Handles btnLoadActualDependentVariable.Click

        ' An index of -1 means nothing is selected, so the click does nothing until a column is
        ' chosen.
        If Me.lsbFromVariables.SelectedIndex <> -1 Then
            Me.btnLoadActualDependentVariable.Enabled = False
            Me.lsbFromVariables.Enabled = False
            ' Combo entry 0 is the prompt, so list item 2 maps to combo entry 3.
            Me.cbActualDependentVariable.SelectedIndex = Me.lsbFromVariables.SelectedIndex + 1
            ' Enter now triggers OK instead of the load button; Reset swaps this back.
            Me.AcceptButton = Me.btnOK
        End If


    End Sub

    Private Sub frmMeanModelDialog_Load(sender As Object, e As EventArgs) Handles Me.Load

        MeanModelDialog_Language(Me)
        frmSkin(Me, True, Nothing)

        ' When both sources are set, dgv wins. The append option stays enabled only on this path,
        ' because appending rebinds dgv.
        If Me.dgv IsNot Nothing Then
            For intColumns As Integer = 0 To Me.dgv.ColumnCount - 1
                ColumnNames.Add(dgv.Columns(intColumns).HeaderText)
            Next
        ElseIf Me.dtVariables IsNot Nothing AndAlso Me.dtVariables.Columns.Count > 0 AndAlso Me.dtVariables.Rows.Count > 0 Then
            Me.chkAppendToDatagrid.Enabled = False
            For intColumns As Integer = 0 To Me.dtVariables.Columns.Count - 1
                ColumnNames.Add(Me.dtVariables.Columns(intColumns).ColumnName)
            Next
        Else
            ' With no grid and no non-empty table there is nothing to list, so the form closes
            ' before binding anything.
            Me.Close()
            Exit Sub
        End If

        Me.lsbFromVariables.DataSource = ColumnNames
        ' Binding may leave the first item selected, so selection is cleared and only the default
        ' indexes below get selected.
        Me.lsbFromVariables.ClearSelected()

        If Me.ExportationGroupEnabled Then Me.gbOptions.Visible = True

        ' Each default index must be below ColumnNames.Count, or SetSelected throws.
        For Each index As Integer In Me.IndexesToBeSelectedByDefault
            lsbFromVariables.SetSelected(index, True)
        Next

        ' A VB array bound gives Count+1 slots: with 3 columns, slot 0 holds the prompt and slots
        ' 1 to 3 hold the names.
        Dim cbActualDependentVariableDataSource(ColumnNames.Count) As String
        cbActualDependentVariableDataSource(0) = strLanguage_MeanModelDialog(15)
        ColumnNames.CopyTo(cbActualDependentVariableDataSource, 1)

        Me.cbActualDependentVariable.DataSource = cbActualDependentVariableDataSource

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Try

            ' Index 0 is the prompt, so only a value above 0 names a real column.
            If Me.cbActualDependentVariable.SelectedIndex > 0 Then

                ' At least one output option must be checked; otherwise message 11 is shown with
                ' the Cancel button's caption inserted.
                If Me.chkAppendToDatagrid.Checked OrElse _
                                         Me.chkCreateNewSheet.Checked OrElse _
                                         Me.chkExportToFile.Checked Then

                    Me.btnOK.Enabled = False

                    If Me.dgv IsNot Nothing Then
                        dgv.ClearSelection()
                        ' Subtracting 1 turns the combo index back into a column index.
                        Me.dgv.Columns(Me.cbActualDependentVariable.SelectedIndex - 1).Selected = True
                    End If

                    ' The estimate is computed only when the options group is shown
                    ' (ExportationGroupEnabled). Otherwise the dialog just selects the column and
                    ' closes with OK.
                    If Me.gbOptions.Visible Then

                        Dim dblActualValues As New List(Of Double)
                        Dim strMeanModelColumnName = "Mean Model"

                        If Me.dgv IsNot Nothing Then
                            ' The loop stops one short of RowCount, leaving out the grid's last
                            ' row. Reading ends at the first null or blank cell, so 5, 7, blank, 9
                            ' yields {5, 7}.
                            For intRow = 0 To Me.dgv.RowCount - 2
                                If (IsDBNull(Me.dgv.Rows(intRow).Cells(Me.cbActualDependentVariable.SelectedIndex - 1).Value) OrElse Me.dgv.Rows(intRow).Cells(Me.cbActualDependentVariable.SelectedIndex - 1).Value.ToString.Replace(" ", "") = "") Then
                                    Exit For
                                Else
                                    ' The cell value is converted to Double implicitly.
                                    ' Non-numeric text throws, and the outer Catch reports it.
                                    dblActualValues.Add(Me.dgv.Rows(intRow).Cells(Me.cbActualDependentVariable.SelectedIndex - 1).Value)
                                End If
                            Next
                        Else
                            dblActualValues = New List(Of Double)
                            For intRow = 0 To Me.dtVariables.Rows.Count - 1
                                If (IsDBNull(Me.dtVariables.Rows(intRow).Item(Me.cbActualDependentVariable.SelectedIndex - 1)) OrElse Me.dtVariables.Rows(intRow).Item(Me.cbActualDependentVariable.SelectedIndex - 1).ToString.Replace(" ", "") = "") Then
                                    Exit For
                                Else
                                    dblActualValues.Add(Me.dtVariables.Rows(intRow).Item(Me.cbActualDependentVariable.SelectedIndex - 1))
                                End If
                            Next
                        End If

                        ' This one array of estimates feeds all three outputs below.
                        Dim dblMeanModelValues = R_Func_EstimateEffort(dblActualValues.ToArray)

                        If Me.chkAppendToDatagrid.Checked Then

                            ' The grid is unbound while the table gains its new column, then
                            ' rebound below.
                            Me.dgv.DataSource = Nothing
                            AppendWholeColumnToDatatable(Me.dtVariables, _
                                                         strMeanModelColumnName, _
                                                         dblMeanModelValues)
                            With Me.dgv
                                ' Full-column selection is refused while any column is sortable,
                                ' so cell selection is used during binding and restored only after
                                ' every column is made NotSortable.
                                .SelectionMode = DataGridViewSelectionMode.CellSelect
                                .DataSource = Me.dtVariables
                                For intCol = 0 To .ColumnCount - 1
                                    .Columns(intCol).SortMode = DataGridViewColumnSortMode.NotSortable
                                Next
                                .SelectionMode = DataGridViewSelectionMode.FullColumnSelect
                            End With

                        End If

                        If chkExportToFile.Checked Then
                            Try
                                sfdExport.FileName = ""
                                sfdExport.InitialDirectory = strDataDir
                                Me.sfdExport.DefaultExt = ".RecC"
                                ' The suggested name uses unpadded date and time parts, for
                                ' example "Mean Model 2024.3.5 9.7".
                                Me.sfdExport.FileName = "Mean Model " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
                                Me.sfdExport.Filter = "StatREC File|*.RecC|Comma Separated File|*.csv|Text Files|*.txt|All Files|*.*"
                                If Me.sfdExport.ShowDialog() = DialogResult.OK Then
                                    Dim strDelimiter As String = ""
                                    ' Only names ending in .csv get a comma delimiter; every other
                                    ' extension keeps the empty delimiter.
                                    If Me.sfdExport.FileName.ToLower.EndsWith(".csv") Then
                                        strDelimiter = ","
                                    End If
                                    Dim stbExport As New StringBuilder
                                    ' The column name is written as a header line, followed by the
                                    ' values.
                                    stbExport.AppendLine(ArrayBox(False, strDelimiter, 0, True, strMeanModelColumnName, False, vbTab))
                                    stbExport.Append(ArrayBox(Of Double)(strDelimiter, dblMeanModelValues, vbTab))
                                    WriteText(Me.sfdExport.FileName, stbExport.ToString, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)
                                    MsgBox(strLanguage_MeanModelDialog(9) & Me.sfdExport.FileName, MsgBoxStyle.Information)
                                End If
                            Catch ex As Exception
                                ' Export errors are reported here without leaving the method, so a
                                ' checked new-sheet option still runs.
                                CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
                            End Try
                        End If

                        If Me.chkCreateNewSheet.Checked Then
                            ' The new table holds only the Mean Model column, none of the source
                            ' data.
                            Dim dt As New DataTable("NewDatatable")
                            Dim fNew As New frmDataGridView
                            AppendWholeColumnToDatatable(dt, strMeanModelColumnName, dblMeanModelValues)
                            fNew.dgvDataGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                            fNew.dgvDataGrid.DataSource = dt
                            If fNew.dgvDataGrid.ColumnCount > 0 Then
                                For col = 0 To fNew.dgvDataGrid.ColumnCount - 1
                                    fNew.dgvDataGrid.Columns(col).SortMode = DataGridViewColumnSortMode.NotSortable
                                Next
                            End If
                            ShowForm(fNew, Nothing, False, 0, 0)
                            ResizeFormHeight(fNew)
                            ResizeFormWidth(fNew)
                        End If

                    End If

                    ' The button is re-enabled before closing, and DialogResult OK tells the
                    ' caller an output was produced.
                    Me.btnOK.Enabled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Close()
                    Exit Sub

                Else
                    MsgBox(strLanguage_MeanModelDialog(11).Replace("{btnCancel}", RemCtrHotLetter(Me.btnCancel)), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

            Else
                MsgBox(strLanguage_MeanModelDialog(10), MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            ' Restores the button disabled above so the user can retry after any failure.
            Me.btnOK.Enabled = True
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click

        ' Unbinding and then rebinding the same list repopulates the list box.
        Me.lsbFromVariables.DataSource = Nothing
        ' Returns the combo to the prompt entry, so OK rejects the form until a column is chosen
        ' again.
        Me.cbActualDependentVariable.SelectedIndex = 0
        Me.lsbFromVariables.DataSource = Me.ColumnNames
        Me.btnLoadActualDependentVariable.Enabled = True
        Me.lsbFromVariables.Enabled = True
        ' Undoes the button switch made when a column was loaded.
        Me.AcceptButton = Me.btnLoadActualDependentVariable
        ' Clears any earlier result so the form does not close with a stale value.
        Me.DialogResult = System.Windows.Forms.DialogResult.None

    End Sub

#End Region

End Class
