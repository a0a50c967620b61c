<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseMaintenance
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
        Me.components = New System.ComponentModel.Container()
        Me.gbMaintenanceOptions = New System.Windows.Forms.GroupBox()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.btnClearSingleTable = New System.Windows.Forms.Button()
        Me.btnCompactDB = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.tltDatabaseMaintenance = New System.Windows.Forms.ToolTip(Me.components)
        Me.ofdDatabaseFile = New System.Windows.Forms.OpenFileDialog()
        Me.gbMaintenanceOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbMaintenanceOptions
        '
        Me.gbMaintenanceOptions.Controls.Add(Me.btnClearAll)
        Me.gbMaintenanceOptions.Controls.Add(Me.btnClearSingleTable)
        Me.gbMaintenanceOptions.Controls.Add(Me.btnCompactDB)
        Me.gbMaintenanceOptions.Location = New System.Drawing.Point(12, 12)
        Me.gbMaintenanceOptions.Name = "gbMaintenanceOptions"
        Me.gbMaintenanceOptions.Size = New System.Drawing.Size(260, 118)
        Me.gbMaintenanceOptions.TabIndex = 0
        Me.gbMaintenanceOptions.TabStop = False
        Me.gbMaintenanceOptions.Text = "Maintenance options"
        '
        'btnClearAll
        '
        Me.btnClearAll.Location = New System.Drawing.Point(15, 22)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(230, 25)
        Me.btnClearAll.TabIndex = 0
        Me.btnClearAll.Text = "Clear &all"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'btnClearSingleTable
        '
        Me.btnClearSingleTable.Location = New System.Drawing.Point(15, 53)
        Me.btnClearSingleTable.Name = "btnClearSingleTable"
        Me.btnClearSingleTable.Size = New System.Drawing.Size(230, 25)
        Me.btnClearSingleTable.TabIndex = 1
        Me.btnClearSingleTable.Text = "Clear a &single table"
        Me.btnClearSingleTable.UseVisualStyleBackColor = True
        '
        'btnCompactDB
        '
        Me.btnCompactDB.Location = New System.Drawing.Point(15, 84)
        Me.btnCompactDB.Name = "btnCompactDB"
        Me.btnCompactDB.Size = New System.Drawing.Size(230, 25)
        Me.btnCompactDB.TabIndex = 2
        Me.btnCompactDB.Text = "&Compact"
        Me.btnCompactDB.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(182, 138)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(90, 23)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "E&xit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'tltDatabaseMaintenance
        '
        Me.tltDatabaseMaintenance.IsBalloon = True
        Me.tltDatabaseMaintenance.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'frmDatabaseMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(284, 173)
        Me.Controls.Add(Me.gbMaintenanceOptions)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatabaseMaintenance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database maintenance"
        Me.gbMaintenanceOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbMaintenanceOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnClearSingleTable As System.Windows.Forms.Button
    Friend WithEvents btnCompactDB As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tltDatabaseMaintenance As System.Windows.Forms.ToolTip
    Friend WithEvents ofdDatabaseFile As System.Windows.Forms.OpenFileDialog
    Public strLanguage_DatabaseMaintenance() As String
    Public strLanguage_DatabaseMaintenance_Tips() As String
End Class
