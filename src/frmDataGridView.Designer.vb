<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataGridView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvDataGrid = New System.Windows.Forms.DataGridView()
        Me.flpCounters = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.lblSelectedCells = New System.Windows.Forms.Label()
        Me.lblSelectedRows = New System.Windows.Forms.Label()
        Me.lblSelectedColumns = New System.Windows.Forms.Label()
        Me.lblRowsCount = New System.Windows.Forms.Label()
        Me.lblColumnsCount = New System.Windows.Forms.Label()
        Me.lblCurRow = New System.Windows.Forms.Label()
        Me.lblCurColumn = New System.Windows.Forms.Label()
        CType(Me.dgvDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpCounters.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvDataGrid
        '
        Me.dgvDataGrid.AllowUserToAddRows = False
        Me.dgvDataGrid.AllowUserToDeleteRows = False
        Me.dgvDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDataGrid.Location = New System.Drawing.Point(0, 0)
        Me.dgvDataGrid.Name = "dgvDataGrid"
        Me.dgvDataGrid.Size = New System.Drawing.Size(440, 260)
        Me.dgvDataGrid.TabIndex = 0
        '
        'flpCounters
        '
        Me.flpCounters.Controls.Add(Me.lblSum)
        Me.flpCounters.Controls.Add(Me.lblSelectedCells)
        Me.flpCounters.Controls.Add(Me.lblSelectedRows)
        Me.flpCounters.Controls.Add(Me.lblSelectedColumns)
        Me.flpCounters.Controls.Add(Me.lblRowsCount)
        Me.flpCounters.Controls.Add(Me.lblColumnsCount)
        Me.flpCounters.Controls.Add(Me.lblCurRow)
        Me.flpCounters.Controls.Add(Me.lblCurColumn)
        Me.flpCounters.AutoSize = True
        Me.flpCounters.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flpCounters.Location = New System.Drawing.Point(0, 260)
        Me.flpCounters.Name = "flpCounters"
        Me.flpCounters.Padding = New System.Windows.Forms.Padding(3)
        Me.flpCounters.Size = New System.Drawing.Size(440, 44)
        Me.flpCounters.TabIndex = 1
        '
        'lblSum
        '
        Me.lblSum.AutoSize = True
        Me.lblSum.Margin = New System.Windows.Forms.Padding(3, 2, 12, 2)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.TabIndex = 0
        Me.lblSum.Text = "0"
        '
        'lblSelectedCells
        '
        Me.lblSelectedCells.AutoSize = True
        Me.lblSelectedCells.Margin = New System.Windows.Forms.Padding(3, 2, 12, 2)
        Me.lblSelectedCells.Name = "lblSelectedCells"
        Me.lblSelectedCells.TabIndex = 1
        Me.lblSelectedCells.Text = "0"
        '
        'lblSelectedRows
        '
        Me.lblSelectedRows.AutoSize = True
        Me.lblSelectedRows.Margin = New System.Windows.Forms.Padding(3, 2, 12, 2)
        Me.lblSelectedRows.Name = "lblSelectedRows"
        Me.lblSelectedRows.TabIndex = 2
        Me.lblSelectedRows.Text = "0"
        '
        'lblSelectedColumns
        '
        Me.lblSelectedColumns.AutoSize = True
        Me.lblSelectedColumns.Margin = New System.Windows.Forms.Padding(3, 2, 12, 2)
        Me.lblSelectedColumns.Name = "lblSelectedColumns"
        Me.lblSelectedColumns.TabIndex = 3
        Me.lblSelectedColumns.Text = "0"
        '
        'lblRowsCount
        '
        Me.lblRowsCount.AutoSize = True
        Me.lblRowsCount.Margin = New System.Windows.Forms.Padding(3, 2, 12, 2)
        Me.lblRowsCount.Name = "lblRowsCount"
        Me.lblRowsCount.TabIndex = 4
        Me.lblRowsCount.Text = "0"
        '
        'lblColumnsCount
        '
        Me.lblColumnsCount.AutoSize = True
        Me.lblColumnsCount.Margin = New System.Windows.Forms.Padding(3, 2, 12, 2)
        Me.lblColumnsCount.Name = "lblColumnsCount"
        Me.lblColumnsCount.TabIndex = 5
        Me.lblColumnsCount.Text = "0"
        '
        'lblCurRow
        '
        Me.lblCurRow.AutoSize = True
        Me.lblCurRow.Margin = New System.Windows.Forms.Padding(3, 2, 12, 2)
        Me.lblCurRow.Name = "lblCurRow"
        Me.lblCurRow.TabIndex = 6
        Me.lblCurRow.Text = "0"
        '
        'lblCurColumn
        '
        Me.lblCurColumn.AutoSize = True
        Me.lblCurColumn.Margin = New System.Windows.Forms.Padding(3, 2, 12, 2)
        Me.lblCurColumn.Name = "lblCurColumn"
        Me.lblCurColumn.TabIndex = 7
        Me.lblCurColumn.Text = "0"
        '
        'frmDataGridView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 304)
        Me.Controls.Add(Me.dgvDataGrid)
        Me.Controls.Add(Me.flpCounters)
        Me.MinimumSize = New System.Drawing.Size(440, 200)
        Me.Name = "frmDataGridView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.dgvDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpCounters.ResumeLayout(False)
        Me.flpCounters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvDataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents flpCounters As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Friend WithEvents lblSelectedCells As System.Windows.Forms.Label
    Friend WithEvents lblSelectedRows As System.Windows.Forms.Label
    Friend WithEvents lblSelectedColumns As System.Windows.Forms.Label
    Friend WithEvents lblRowsCount As System.Windows.Forms.Label
    Friend WithEvents lblColumnsCount As System.Windows.Forms.Label
    Friend WithEvents lblCurRow As System.Windows.Forms.Label
    Friend WithEvents lblCurColumn As System.Windows.Forms.Label
    Public strLanguage_DataGridView() As String
End Class
