<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFactorAffectingCostDialog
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
        Me.pnlFactorAffectingCostDialog = New System.Windows.Forms.Panel()
        Me.lblReplicates = New System.Windows.Forms.Label()
        Me.txtReplicates = New System.Windows.Forms.TextBox()
        Me.btnLoadLocalErrors = New System.Windows.Forms.Button()
        Me.cbLocalErrors = New System.Windows.Forms.ComboBox()
        Me.cbFactor = New System.Windows.Forms.ComboBox()
        Me.lblLocalErrors = New System.Windows.Forms.Label()
        Me.lblFactor = New System.Windows.Forms.Label()
        Me.lsbVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnLoadFactor = New System.Windows.Forms.Button()
        Me.tltFactorAffectingCost = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlFactorAffectingCostDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFactorAffectingCostDialog
        '
        Me.pnlFactorAffectingCostDialog.AutoScroll = True
        Me.pnlFactorAffectingCostDialog.AutoSize = True
        Me.pnlFactorAffectingCostDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblReplicates)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.txtReplicates)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.btnLoadLocalErrors)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.cbLocalErrors)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.cbFactor)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblLocalErrors)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblFactor)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lsbVariables)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.btnCancel)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblInfo)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.btnOK)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.btnLoadFactor)
        Me.pnlFactorAffectingCostDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFactorAffectingCostDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlFactorAffectingCostDialog.Name = "pnlFactorAffectingCostDialog"
        Me.pnlFactorAffectingCostDialog.Size = New System.Drawing.Size(464, 284)
        Me.pnlFactorAffectingCostDialog.TabIndex = 28
        '
        'lblReplicates
        '
        Me.lblReplicates.AutoSize = True
        Me.lblReplicates.Location = New System.Drawing.Point(272, 172)
        Me.lblReplicates.Name = "lblReplicates"
        Me.lblReplicates.Size = New System.Drawing.Size(76, 13)
        Me.lblReplicates.TabIndex = 16
        Me.lblReplicates.Text = "Replicates (B):"
        '
        'txtReplicates
        '
        Me.txtReplicates.Location = New System.Drawing.Point(272, 191)
        Me.txtReplicates.Name = "txtReplicates"
        Me.txtReplicates.ReadOnly = True
        Me.txtReplicates.Size = New System.Drawing.Size(177, 20)
        Me.txtReplicates.TabIndex = 15
        '
        'btnLoadLocalErrors
        '
        Me.btnLoadLocalErrors.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadLocalErrors.Location = New System.Drawing.Point(211, 38)
        Me.btnLoadLocalErrors.Name = "btnLoadLocalErrors"
        Me.btnLoadLocalErrors.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadLocalErrors.TabIndex = 14
        Me.btnLoadLocalErrors.UseVisualStyleBackColor = True
        '
        'cbLocalErrors
        '
        Me.cbLocalErrors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLocalErrors.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbLocalErrors.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbLocalErrors.FormattingEnabled = True
        Me.cbLocalErrors.Location = New System.Drawing.Point(272, 54)
        Me.cbLocalErrors.Name = "cbLocalErrors"
        Me.cbLocalErrors.Size = New System.Drawing.Size(180, 21)
        Me.cbLocalErrors.TabIndex = 13
        '
        'cbFactor
        '
        Me.cbFactor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFactor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFactor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFactor.FormattingEnabled = True
        Me.cbFactor.Location = New System.Drawing.Point(272, 120)
        Me.cbFactor.Name = "cbFactor"
        Me.cbFactor.Size = New System.Drawing.Size(180, 21)
        Me.cbFactor.TabIndex = 12
        '
        'lblLocalErrors
        '
        Me.lblLocalErrors.AutoSize = True
        Me.lblLocalErrors.Location = New System.Drawing.Point(272, 38)
        Me.lblLocalErrors.Name = "lblLocalErrors"
        Me.lblLocalErrors.Size = New System.Drawing.Size(66, 13)
        Me.lblLocalErrors.TabIndex = 11
        Me.lblLocalErrors.Text = "Local Errors:"
        '
        'lblFactor
        '
        Me.lblFactor.AutoSize = True
        Me.lblFactor.Location = New System.Drawing.Point(272, 104)
        Me.lblFactor.Name = "lblFactor"
        Me.lblFactor.Size = New System.Drawing.Size(40, 13)
        Me.lblFactor.TabIndex = 9
        Me.lblFactor.Text = "Factor:"
        '
        'lsbVariables
        '
        Me.lsbVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsbVariables.FormattingEnabled = True
        Me.lsbVariables.HorizontalScrollbar = True
        Me.lsbVariables.Location = New System.Drawing.Point(12, 38)
        Me.lsbVariables.Name = "lsbVariables"
        Me.lsbVariables.Size = New System.Drawing.Size(183, 173)
        Me.lsbVariables.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(264, 249)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(136, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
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
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(55, 249)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(140, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnLoadFactor
        '
        Me.btnLoadFactor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadFactor.Location = New System.Drawing.Point(211, 106)
        Me.btnLoadFactor.Name = "btnLoadFactor"
        Me.btnLoadFactor.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadFactor.TabIndex = 3
        Me.btnLoadFactor.UseVisualStyleBackColor = True
        '
        'tltFactorAffectingCost
        '
        Me.tltFactorAffectingCost.IsBalloon = True
        Me.tltFactorAffectingCost.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltFactorAffectingCost.ToolTipTitle = "Tip:"
        '
        'frmFactorAffectingCostDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 284)
        Me.Controls.Add(Me.pnlFactorAffectingCostDialog)
        Me.Name = "frmFactorAffectingCostDialog"
        Me.pnlFactorAffectingCostDialog.ResumeLayout(False)
        Me.pnlFactorAffectingCostDialog.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlFactorAffectingCostDialog As System.Windows.Forms.Panel
    Friend WithEvents lblReplicates As System.Windows.Forms.Label
    Friend WithEvents txtReplicates As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadLocalErrors As System.Windows.Forms.Button
    Friend WithEvents cbLocalErrors As System.Windows.Forms.ComboBox
    Friend WithEvents cbFactor As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocalErrors As System.Windows.Forms.Label
    Friend WithEvents lblFactor As System.Windows.Forms.Label
    Friend WithEvents lsbVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnLoadFactor As System.Windows.Forms.Button
    Friend WithEvents tltFactorAffectingCost As System.Windows.Forms.ToolTip
End Class
