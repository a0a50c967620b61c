<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPredictionModelsDialog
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
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lsbFromVariables = New System.Windows.Forms.ListBox()
        Me.lsbToVariables = New System.Windows.Forms.ListBox()
        Me.btnLoadVariables = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog()
        Me.pnlPredictionModelsDialog = New System.Windows.Forms.Panel()
        Me.lblLocalErrors = New System.Windows.Forms.Label()
        Me.txtRepetition = New System.Windows.Forms.TextBox()
        Me.lblExtraInfo = New System.Windows.Forms.Label()
        Me.lblReplicates = New System.Windows.Forms.Label()
        Me.tltPredictionModels = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlPredictionModelsDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(13, 13)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(186, 13)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Choose the items you want to include:"
        '
        'lsbFromVariables
        '
        Me.lsbFromVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsbFromVariables.FormattingEnabled = True
        Me.lsbFromVariables.HorizontalScrollbar = True
        Me.lsbFromVariables.Location = New System.Drawing.Point(12, 38)
        Me.lsbFromVariables.Name = "lsbFromVariables"
        Me.lsbFromVariables.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lsbFromVariables.Size = New System.Drawing.Size(183, 225)
        Me.lsbFromVariables.TabIndex = 1
        '
        'lsbToVariables
        '
        Me.lsbToVariables.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsbToVariables.FormattingEnabled = True
        Me.lsbToVariables.HorizontalScrollbar = True
        Me.lsbToVariables.Location = New System.Drawing.Point(255, 64)
        Me.lsbToVariables.Name = "lsbToVariables"
        Me.lsbToVariables.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lsbToVariables.Size = New System.Drawing.Size(201, 199)
        Me.lsbToVariables.TabIndex = 2
        '
        'btnLoadVariables
        '
        Me.btnLoadVariables.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadVariables.Location = New System.Drawing.Point(204, 128)
        Me.btnLoadVariables.Name = "btnLoadVariables"
        Me.btnLoadVariables.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadVariables.TabIndex = 3
        Me.btnLoadVariables.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(195, 327)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(76, 23)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(59, 327)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(329, 327)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'sfdExport
        '
        Me.sfdExport.SupportMultiDottedExtensions = True
        '
        'pnlPredictionModelsDialog
        '
        Me.pnlPredictionModelsDialog.AutoScroll = True
        Me.pnlPredictionModelsDialog.AutoSize = True
        Me.pnlPredictionModelsDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlPredictionModelsDialog.Controls.Add(Me.lblLocalErrors)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.txtRepetition)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.lblExtraInfo)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.lblReplicates)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.lsbFromVariables)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.btnCancel)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.lblInfo)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.btnOK)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.lsbToVariables)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.btnReset)
        Me.pnlPredictionModelsDialog.Controls.Add(Me.btnLoadVariables)
        Me.pnlPredictionModelsDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPredictionModelsDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlPredictionModelsDialog.Name = "pnlPredictionModelsDialog"
        Me.pnlPredictionModelsDialog.Size = New System.Drawing.Size(468, 362)
        Me.pnlPredictionModelsDialog.TabIndex = 24
        '
        'lblLocalErrors
        '
        Me.lblLocalErrors.AutoSize = True
        Me.lblLocalErrors.Location = New System.Drawing.Point(252, 38)
        Me.lblLocalErrors.Name = "lblLocalErrors"
        Me.lblLocalErrors.Size = New System.Drawing.Size(66, 13)
        Me.lblLocalErrors.TabIndex = 12
        Me.lblLocalErrors.Text = "Local Errors:"
        '
        'txtRepetition
        '
        Me.txtRepetition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRepetition.Location = New System.Drawing.Point(255, 276)
        Me.txtRepetition.Name = "txtRepetition"
        Me.txtRepetition.ReadOnly = True
        Me.txtRepetition.Size = New System.Drawing.Size(127, 20)
        Me.txtRepetition.TabIndex = 11
        '
        'lblExtraInfo
        '
        Me.lblExtraInfo.AutoSize = True
        Me.lblExtraInfo.Location = New System.Drawing.Point(255, 19)
        Me.lblExtraInfo.Name = "lblExtraInfo"
        Me.lblExtraInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblExtraInfo.TabIndex = 9
        '
        'lblReplicates
        '
        Me.lblReplicates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblReplicates.AutoSize = True
        Me.lblReplicates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReplicates.Location = New System.Drawing.Point(123, 279)
        Me.lblReplicates.Name = "lblReplicates"
        Me.lblReplicates.Size = New System.Drawing.Size(76, 13)
        Me.lblReplicates.TabIndex = 10
        Me.lblReplicates.Text = "Replicates (B):"
        '
        'tltPredictionModels
        '
        Me.tltPredictionModels.IsBalloon = True
        Me.tltPredictionModels.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltPredictionModels.ToolTipTitle = "Tip:"
        '
        'frmPredictionModelsDialog
        '
        Me.AcceptButton = Me.btnLoadVariables
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnReset
        Me.btnReset.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ClientSize = New System.Drawing.Size(468, 362)
        Me.Controls.Add(Me.pnlPredictionModelsDialog)
        Me.MaximizeBox = False
        Me.Name = "frmPredictionModelsDialog"
        Me.pnlPredictionModelsDialog.ResumeLayout(False)
        Me.pnlPredictionModelsDialog.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lsbFromVariables As System.Windows.Forms.ListBox
    Friend WithEvents lsbToVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnLoadVariables As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents sfdExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents pnlPredictionModelsDialog As System.Windows.Forms.Panel
    Friend WithEvents lblExtraInfo As System.Windows.Forms.Label
    Friend WithEvents txtRepetition As System.Windows.Forms.TextBox
    Friend WithEvents lblReplicates As System.Windows.Forms.Label
    Friend WithEvents tltPredictionModels As System.Windows.Forms.ToolTip
    Friend WithEvents lblLocalErrors As System.Windows.Forms.Label
End Class
