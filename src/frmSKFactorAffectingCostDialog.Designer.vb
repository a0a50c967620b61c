<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSKFactorAffectingCostDialog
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
        Me.txtConfidenceLevel = New System.Windows.Forms.TextBox()
        Me.lblConfidenceLevel = New System.Windows.Forms.Label()
        Me.cbBlomTransformation = New System.Windows.Forms.ComboBox()
        Me.lblBlomTransformation = New System.Windows.Forms.Label()
        Me.btnLoadPredictions = New System.Windows.Forms.Button()
        Me.cbFactorArray = New System.Windows.Forms.ComboBox()
        Me.cbLocalErrors = New System.Windows.Forms.ComboBox()
        Me.lblFactorArray = New System.Windows.Forms.Label()
        Me.lblLocalErrors = New System.Windows.Forms.Label()
        Me.lsbVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnLoadLocalErrors = New System.Windows.Forms.Button()
        Me.tltSKFactorAffectingCost = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlFactorAffectingCostDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFactorAffectingCostDialog
        '
        Me.pnlFactorAffectingCostDialog.AutoScroll = True
        Me.pnlFactorAffectingCostDialog.AutoSize = True
        Me.pnlFactorAffectingCostDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.txtConfidenceLevel)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblConfidenceLevel)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.cbBlomTransformation)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblBlomTransformation)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.btnLoadPredictions)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.cbFactorArray)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.cbLocalErrors)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblFactorArray)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblLocalErrors)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lsbVariables)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.btnCancel)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.lblInfo)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.btnOK)
        Me.pnlFactorAffectingCostDialog.Controls.Add(Me.btnLoadLocalErrors)
        Me.pnlFactorAffectingCostDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFactorAffectingCostDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlFactorAffectingCostDialog.Name = "pnlFactorAffectingCostDialog"
        Me.pnlFactorAffectingCostDialog.Size = New System.Drawing.Size(464, 284)
        Me.pnlFactorAffectingCostDialog.TabIndex = 27
        '
        'txtConfidenceLevel
        '
        Me.txtConfidenceLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtConfidenceLevel.Location = New System.Drawing.Point(345, 191)
        Me.txtConfidenceLevel.Name = "txtConfidenceLevel"
        Me.txtConfidenceLevel.ReadOnly = True
        Me.txtConfidenceLevel.Size = New System.Drawing.Size(107, 20)
        Me.txtConfidenceLevel.TabIndex = 19
        '
        'lblConfidenceLevel
        '
        Me.lblConfidenceLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblConfidenceLevel.AutoSize = True
        Me.lblConfidenceLevel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfidenceLevel.Location = New System.Drawing.Point(208, 194)
        Me.lblConfidenceLevel.Name = "lblConfidenceLevel"
        Me.lblConfidenceLevel.Size = New System.Drawing.Size(93, 13)
        Me.lblConfidenceLevel.TabIndex = 18
        Me.lblConfidenceLevel.Text = "Confidence Level:"
        '
        'cbBlomTransformation
        '
        Me.cbBlomTransformation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbBlomTransformation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbBlomTransformation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbBlomTransformation.FormattingEnabled = True
        Me.cbBlomTransformation.Location = New System.Drawing.Point(345, 154)
        Me.cbBlomTransformation.Name = "cbBlomTransformation"
        Me.cbBlomTransformation.Size = New System.Drawing.Size(107, 21)
        Me.cbBlomTransformation.TabIndex = 17
        '
        'lblBlomTransformation
        '
        Me.lblBlomTransformation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBlomTransformation.AutoSize = True
        Me.lblBlomTransformation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlomTransformation.Location = New System.Drawing.Point(208, 157)
        Me.lblBlomTransformation.Name = "lblBlomTransformation"
        Me.lblBlomTransformation.Size = New System.Drawing.Size(106, 13)
        Me.lblBlomTransformation.TabIndex = 16
        Me.lblBlomTransformation.Text = "Blom Transformation:"
        '
        'btnLoadPredictions
        '
        Me.btnLoadPredictions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadPredictions.Location = New System.Drawing.Point(211, 97)
        Me.btnLoadPredictions.Name = "btnLoadPredictions"
        Me.btnLoadPredictions.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadPredictions.TabIndex = 14
        Me.btnLoadPredictions.UseVisualStyleBackColor = True
        '
        'cbFactorArray
        '
        Me.cbFactorArray.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFactorArray.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFactorArray.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFactorArray.FormattingEnabled = True
        Me.cbFactorArray.Location = New System.Drawing.Point(272, 113)
        Me.cbFactorArray.Name = "cbFactorArray"
        Me.cbFactorArray.Size = New System.Drawing.Size(180, 21)
        Me.cbFactorArray.TabIndex = 13
        '
        'cbLocalErrors
        '
        Me.cbLocalErrors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLocalErrors.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbLocalErrors.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbLocalErrors.FormattingEnabled = True
        Me.cbLocalErrors.Location = New System.Drawing.Point(272, 58)
        Me.cbLocalErrors.Name = "cbLocalErrors"
        Me.cbLocalErrors.Size = New System.Drawing.Size(180, 21)
        Me.cbLocalErrors.TabIndex = 12
        '
        'lblFactorArray
        '
        Me.lblFactorArray.AutoSize = True
        Me.lblFactorArray.Location = New System.Drawing.Point(272, 97)
        Me.lblFactorArray.Name = "lblFactorArray"
        Me.lblFactorArray.Size = New System.Drawing.Size(40, 13)
        Me.lblFactorArray.TabIndex = 11
        Me.lblFactorArray.Text = "Factor:"
        '
        'lblLocalErrors
        '
        Me.lblLocalErrors.AutoSize = True
        Me.lblLocalErrors.Location = New System.Drawing.Point(272, 42)
        Me.lblLocalErrors.Name = "lblLocalErrors"
        Me.lblLocalErrors.Size = New System.Drawing.Size(163, 13)
        Me.lblLocalErrors.TabIndex = 9
        Me.lblLocalErrors.Text = "Local Errors for Prediction Model:"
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
        'btnLoadLocalErrors
        '
        Me.btnLoadLocalErrors.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadLocalErrors.Location = New System.Drawing.Point(211, 44)
        Me.btnLoadLocalErrors.Name = "btnLoadLocalErrors"
        Me.btnLoadLocalErrors.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadLocalErrors.TabIndex = 3
        Me.btnLoadLocalErrors.UseVisualStyleBackColor = True
        '
        'tltSKFactorAffectingCost
        '
        Me.tltSKFactorAffectingCost.IsBalloon = True
        Me.tltSKFactorAffectingCost.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltSKFactorAffectingCost.ToolTipTitle = "Tip:"
        '
        'frmSKFactorAffectingCostDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 284)
        Me.Controls.Add(Me.pnlFactorAffectingCostDialog)
        Me.Name = "frmSKFactorAffectingCostDialog"
        Me.pnlFactorAffectingCostDialog.ResumeLayout(False)
        Me.pnlFactorAffectingCostDialog.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlFactorAffectingCostDialog As System.Windows.Forms.Panel
    Friend WithEvents btnLoadPredictions As System.Windows.Forms.Button
    Friend WithEvents cbFactorArray As System.Windows.Forms.ComboBox
    Friend WithEvents cbLocalErrors As System.Windows.Forms.ComboBox
    Friend WithEvents lblFactorArray As System.Windows.Forms.Label
    Friend WithEvents lblLocalErrors As System.Windows.Forms.Label
    Friend WithEvents lsbVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnLoadLocalErrors As System.Windows.Forms.Button
    Friend WithEvents cbBlomTransformation As System.Windows.Forms.ComboBox
    Friend WithEvents lblBlomTransformation As System.Windows.Forms.Label
    Friend WithEvents txtConfidenceLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblConfidenceLevel As System.Windows.Forms.Label
    Friend WithEvents tltSKFactorAffectingCost As System.Windows.Forms.ToolTip

End Class
