<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMeanModelPermutationDialog
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlMeanModelPermutationDialog = New System.Windows.Forms.Panel()
        Me.lblReplicates = New System.Windows.Forms.Label()
        Me.txtReplicates = New System.Windows.Forms.TextBox()
        Me.btnLoadLocalErrorsPredictionModel = New System.Windows.Forms.Button()
        Me.cbLocalErrorsPredictionModel = New System.Windows.Forms.ComboBox()
        Me.cbLocalErrorsMeanModel = New System.Windows.Forms.ComboBox()
        Me.lblLocalErrorsPredictionModel = New System.Windows.Forms.Label()
        Me.lblLocalErrorsMeanModel = New System.Windows.Forms.Label()
        Me.lsbVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnLoadLocalErrorsMeanModel = New System.Windows.Forms.Button()
        Me.tltMeanModelPermutation = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMeanModelPermutationDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMeanModelPermutationDialog
        '
        Me.pnlMeanModelPermutationDialog.AutoScroll = True
        Me.pnlMeanModelPermutationDialog.AutoSize = True
        Me.pnlMeanModelPermutationDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.lblReplicates)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.txtReplicates)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.btnLoadLocalErrorsPredictionModel)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.cbLocalErrorsPredictionModel)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.cbLocalErrorsMeanModel)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.lblLocalErrorsPredictionModel)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.lblLocalErrorsMeanModel)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.lsbVariables)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.btnCancel)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.lblInfo)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.btnOK)
        Me.pnlMeanModelPermutationDialog.Controls.Add(Me.btnLoadLocalErrorsMeanModel)
        Me.pnlMeanModelPermutationDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMeanModelPermutationDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlMeanModelPermutationDialog.Name = "pnlMeanModelPermutationDialog"
        Me.pnlMeanModelPermutationDialog.Size = New System.Drawing.Size(464, 284)
        Me.pnlMeanModelPermutationDialog.TabIndex = 27
        '
        'lblReplicates
        '
        Me.lblReplicates.AutoSize = True
        Me.lblReplicates.Location = New System.Drawing.Point(272, 172)
        Me.lblReplicates.Name = "lblReplicates"
        Me.lblReplicates.Size = New System.Drawing.Size(70, 13)
        Me.lblReplicates.TabIndex = 16
        Me.lblReplicates.Text = "B Replicates:"
        '
        'txtReplicates
        '
        Me.txtReplicates.Location = New System.Drawing.Point(272, 191)
        Me.txtReplicates.Name = "txtReplicates"
        Me.txtReplicates.ReadOnly = True
        Me.txtReplicates.Size = New System.Drawing.Size(177, 20)
        Me.txtReplicates.TabIndex = 15
        '
        'btnLoadLocalErrorsPredictionModel
        '
        Me.btnLoadLocalErrorsPredictionModel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadLocalErrorsPredictionModel.Location = New System.Drawing.Point(211, 38)
        Me.btnLoadLocalErrorsPredictionModel.Name = "btnLoadLocalErrorsPredictionModel"
        Me.btnLoadLocalErrorsPredictionModel.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadLocalErrorsPredictionModel.TabIndex = 14
        Me.btnLoadLocalErrorsPredictionModel.UseVisualStyleBackColor = True
        '
        'cbLocalErrorsPredictionModel
        '
        Me.cbLocalErrorsPredictionModel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLocalErrorsPredictionModel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbLocalErrorsPredictionModel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbLocalErrorsPredictionModel.FormattingEnabled = True
        Me.cbLocalErrorsPredictionModel.Location = New System.Drawing.Point(272, 54)
        Me.cbLocalErrorsPredictionModel.Name = "cbLocalErrorsPredictionModel"
        Me.cbLocalErrorsPredictionModel.Size = New System.Drawing.Size(180, 21)
        Me.cbLocalErrorsPredictionModel.TabIndex = 13
        '
        'cbLocalErrorsMeanModel
        '
        Me.cbLocalErrorsMeanModel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLocalErrorsMeanModel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbLocalErrorsMeanModel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbLocalErrorsMeanModel.FormattingEnabled = True
        Me.cbLocalErrorsMeanModel.Location = New System.Drawing.Point(272, 120)
        Me.cbLocalErrorsMeanModel.Name = "cbLocalErrorsMeanModel"
        Me.cbLocalErrorsMeanModel.Size = New System.Drawing.Size(180, 21)
        Me.cbLocalErrorsMeanModel.TabIndex = 12
        '
        'lblLocalErrorsPredictionModel
        '
        Me.lblLocalErrorsPredictionModel.AutoSize = True
        Me.lblLocalErrorsPredictionModel.Location = New System.Drawing.Point(272, 38)
        Me.lblLocalErrorsPredictionModel.Name = "lblLocalErrorsPredictionModel"
        Me.lblLocalErrorsPredictionModel.Size = New System.Drawing.Size(89, 13)
        Me.lblLocalErrorsPredictionModel.TabIndex = 11
        Me.lblLocalErrorsPredictionModel.Text = "Prediction Model:"
        '
        'lblLocalErrorsMeanModel
        '
        Me.lblLocalErrorsMeanModel.AutoSize = True
        Me.lblLocalErrorsMeanModel.Location = New System.Drawing.Point(272, 104)
        Me.lblLocalErrorsMeanModel.Name = "lblLocalErrorsMeanModel"
        Me.lblLocalErrorsMeanModel.Size = New System.Drawing.Size(140, 13)
        Me.lblLocalErrorsMeanModel.TabIndex = 9
        Me.lblLocalErrorsMeanModel.Text = "Local Errors of Mean Model:"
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
        'btnLoadLocalErrorsMeanModel
        '
        Me.btnLoadLocalErrorsMeanModel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadLocalErrorsMeanModel.Location = New System.Drawing.Point(211, 106)
        Me.btnLoadLocalErrorsMeanModel.Name = "btnLoadLocalErrorsMeanModel"
        Me.btnLoadLocalErrorsMeanModel.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadLocalErrorsMeanModel.TabIndex = 3
        Me.btnLoadLocalErrorsMeanModel.UseVisualStyleBackColor = True
        '
        'tltMeanModelPermutation
        '
        Me.tltMeanModelPermutation.IsBalloon = True
        Me.tltMeanModelPermutation.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltMeanModelPermutation.ToolTipTitle = "Tip:"
        '
        'frmMeanModelPermutationDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 284)
        Me.Controls.Add(Me.pnlMeanModelPermutationDialog)
        Me.Name = "frmMeanModelPermutationDialog"
        Me.pnlMeanModelPermutationDialog.ResumeLayout(False)
        Me.pnlMeanModelPermutationDialog.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlMeanModelPermutationDialog As System.Windows.Forms.Panel
    Friend WithEvents lblReplicates As System.Windows.Forms.Label
    Friend WithEvents txtReplicates As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadLocalErrorsPredictionModel As System.Windows.Forms.Button
    Friend WithEvents cbLocalErrorsPredictionModel As System.Windows.Forms.ComboBox
    Friend WithEvents cbLocalErrorsMeanModel As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocalErrorsPredictionModel As System.Windows.Forms.Label
    Friend WithEvents lblLocalErrorsMeanModel As System.Windows.Forms.Label
    Friend WithEvents lsbVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnLoadLocalErrorsMeanModel As System.Windows.Forms.Button
    Friend WithEvents tltMeanModelPermutation As System.Windows.Forms.ToolTip
End Class
