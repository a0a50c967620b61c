''' <summary>
''' A sheet holding a new table (from the Mean Model and Local Errors dialogs). The callers bind
''' dgvDataGrid, show the form and fit its size; the counters below the grid follow the selection.
''' </summary>
Public Class frmDataGridView
    Private Sub frmDataGridView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.DataGridView_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
        UpdateCounters()
    End Sub

    ''' <summary>
    ''' Each counter label is its caption entry followed by the value. MouseUp and KeyUp are handled
    ''' too, since under Mono some selections (select all, drag) raise no SelectionChanged.
    ''' </summary>
    Private Sub UpdateCounters() Handles dgvDataGrid.SelectionChanged, dgvDataGrid.CurrentCellChanged, dgvDataGrid.DataBindingComplete, dgvDataGrid.MouseUp, dgvDataGrid.KeyUp
        If strLanguage_DataGridView Is Nothing Then Exit Sub
        Dim Cells As List(Of DataGridViewCell) = dgvDataGrid.SelectedCells.Cast(Of DataGridViewCell).ToList
        Dim Sum As Double = Cells.Where(Function(c) Not IsDBNull(c.Value) AndAlso IsNumeric(c.Value)).Sum(Function(c) CDbl(c.Value))
        lblSum.Text = strLanguage_DataGridView(5) & Sum
        lblSelectedCells.Text = strLanguage_DataGridView(6) & Cells.Count
        lblSelectedRows.Text = strLanguage_DataGridView(7) & Cells.Select(Function(c) c.RowIndex).Distinct.Count
        lblSelectedColumns.Text = strLanguage_DataGridView(8) & Cells.Select(Function(c) c.ColumnIndex).Distinct.Count
        lblRowsCount.Text = strLanguage_DataGridView(12) & dgvDataGrid.RowCount
        lblColumnsCount.Text = strLanguage_DataGridView(13) & dgvDataGrid.ColumnCount
        lblCurRow.Text = strLanguage_DataGridView(14) & If(dgvDataGrid.CurrentCell Is Nothing, 0, dgvDataGrid.CurrentCell.RowIndex + 1)
        lblCurColumn.Text = strLanguage_DataGridView(15) & If(dgvDataGrid.CurrentCell Is Nothing, 0, dgvDataGrid.CurrentCell.ColumnIndex + 1)
    End Sub
End Class
