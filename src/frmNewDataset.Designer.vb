<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewDataset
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
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.gbDatasetNames = New System.Windows.Forms.GroupBox()
        Me.pnlNames = New System.Windows.Forms.Panel()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.btnConfirm = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbDatasetNames.SuspendLayout()
        Me.pnlNames.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(12, 9)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(316, 66)
        Me.lblInfo.TabIndex = 0
        '
        'gbDatasetNames
        '
        Me.gbDatasetNames.Controls.Add(Me.pnlNames)
        Me.gbDatasetNames.Location = New System.Drawing.Point(12, 78)
        Me.gbDatasetNames.Name = "gbDatasetNames"
        Me.gbDatasetNames.Size = New System.Drawing.Size(316, 220)
        Me.gbDatasetNames.TabIndex = 1
        Me.gbDatasetNames.TabStop = False
        '
        'pnlNames
        '
        Me.pnlNames.AutoScroll = True
        Me.pnlNames.Controls.Add(Me.txtName1)
        Me.pnlNames.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNames.Name = "pnlNames"
        Me.pnlNames.TabIndex = 0
        '
        'txtName1
        '
        Me.txtName1.Location = New System.Drawing.Point(4, 4)
        Me.txtName1.Name = "txtName1"
        Me.txtName1.Size = New System.Drawing.Size(270, 20)
        Me.txtName1.TabIndex = 0
        '
        'btnConfirm
        '
        Me.btnConfirm.Location = New System.Drawing.Point(142, 308)
        Me.btnConfirm.Name = "btnConfirm"
        Me.btnConfirm.Size = New System.Drawing.Size(90, 23)
        Me.btnConfirm.TabIndex = 2
        Me.btnConfirm.Text = "C&onfirm"
        Me.btnConfirm.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(238, 308)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmNewDataset
        '
        Me.AcceptButton = Me.btnConfirm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(340, 343)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.gbDatasetNames)
        Me.Controls.Add(Me.btnConfirm)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewDataset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.gbDatasetNames.ResumeLayout(False)
        Me.pnlNames.ResumeLayout(False)
        Me.pnlNames.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents gbDatasetNames As System.Windows.Forms.GroupBox
    Friend WithEvents pnlNames As System.Windows.Forms.Panel
    Friend WithEvents txtName1 As System.Windows.Forms.TextBox
    Friend WithEvents btnConfirm As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Public strLanguage_NewDataset() As String
End Class
