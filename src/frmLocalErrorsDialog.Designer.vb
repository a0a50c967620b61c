<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLocalErrorsDialog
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
        Me.pnlLocalErrorsDialog = New System.Windows.Forms.Panel()
        Me.gbLocalErrors = New System.Windows.Forms.GroupBox()
        Me.btnDeSelectAll = New System.Windows.Forms.Button()
        Me.chkOverUnderEstimation = New System.Windows.Forms.CheckBox()
        Me.chkZratio = New System.Windows.Forms.CheckBox()
        Me.chkSQE = New System.Windows.Forms.CheckBox()
        Me.chkRES = New System.Windows.Forms.CheckBox()
        Me.chkAE = New System.Windows.Forms.CheckBox()
        Me.chkMER = New System.Windows.Forms.CheckBox()
        Me.chkMRE = New System.Windows.Forms.CheckBox()
        Me.cbActualDependentVariable = New System.Windows.Forms.ComboBox()
        Me.lblPredictions = New System.Windows.Forms.Label()
        Me.lblActualDependentVariable = New System.Windows.Forms.Label()
        Me.gbOptions = New System.Windows.Forms.GroupBox()
        Me.chkExportToFile = New System.Windows.Forms.CheckBox()
        Me.chkCreateNewSheet = New System.Windows.Forms.CheckBox()
        Me.chkAppendToDatagrid = New System.Windows.Forms.CheckBox()
        Me.lsbVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lsbPredictions = New System.Windows.Forms.ListBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnLoadPredictions = New System.Windows.Forms.Button()
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog()
        Me.tltLocalErrorsDialog = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlLocalErrorsDialog.SuspendLayout()
        Me.gbLocalErrors.SuspendLayout()
        Me.gbOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLocalErrorsDialog
        '
        Me.pnlLocalErrorsDialog.AutoScroll = True
        Me.pnlLocalErrorsDialog.AutoSize = True
        Me.pnlLocalErrorsDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlLocalErrorsDialog.Controls.Add(Me.gbLocalErrors)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.cbActualDependentVariable)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.lblPredictions)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.lblActualDependentVariable)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.gbOptions)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.lsbVariables)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.btnCancel)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.lblInfo)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.btnOK)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.lsbPredictions)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.btnReset)
        Me.pnlLocalErrorsDialog.Controls.Add(Me.btnLoadPredictions)
        Me.pnlLocalErrorsDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLocalErrorsDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlLocalErrorsDialog.Name = "pnlLocalErrorsDialog"
        Me.pnlLocalErrorsDialog.Size = New System.Drawing.Size(484, 394)
        Me.pnlLocalErrorsDialog.TabIndex = 25
        '
        'gbLocalErrors
        '
        Me.gbLocalErrors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbLocalErrors.Controls.Add(Me.btnDeSelectAll)
        Me.gbLocalErrors.Controls.Add(Me.chkOverUnderEstimation)
        Me.gbLocalErrors.Controls.Add(Me.chkZratio)
        Me.gbLocalErrors.Controls.Add(Me.chkSQE)
        Me.gbLocalErrors.Controls.Add(Me.chkRES)
        Me.gbLocalErrors.Controls.Add(Me.chkAE)
        Me.gbLocalErrors.Controls.Add(Me.chkMER)
        Me.gbLocalErrors.Controls.Add(Me.chkMRE)
        Me.gbLocalErrors.Location = New System.Drawing.Point(12, 231)
        Me.gbLocalErrors.Name = "gbLocalErrors"
        Me.gbLocalErrors.Size = New System.Drawing.Size(460, 67)
        Me.gbLocalErrors.TabIndex = 13
        Me.gbLocalErrors.TabStop = False
        Me.gbLocalErrors.Text = "Local Errors:"
        '
        'btnDeSelectAll
        '
        Me.btnDeSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeSelectAll.AutoSize = True
        Me.btnDeSelectAll.Location = New System.Drawing.Point(379, 38)
        Me.btnDeSelectAll.Name = "btnDeSelectAll"
        Me.btnDeSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnDeSelectAll.TabIndex = 7
        Me.btnDeSelectAll.Text = "&Select All"
        Me.btnDeSelectAll.UseVisualStyleBackColor = True
        '
        'chkOverUnderEstimation
        '
        Me.chkOverUnderEstimation.AutoSize = True
        Me.chkOverUnderEstimation.Location = New System.Drawing.Point(26, 42)
        Me.chkOverUnderEstimation.Name = "chkOverUnderEstimation"
        Me.chkOverUnderEstimation.Size = New System.Drawing.Size(134, 17)
        Me.chkOverUnderEstimation.TabIndex = 6
        Me.chkOverUnderEstimation.Text = "Over/Under-Estimation"
        Me.chkOverUnderEstimation.UseVisualStyleBackColor = True
        '
        'chkZratio
        '
        Me.chkZratio.AutoSize = True
        Me.chkZratio.Location = New System.Drawing.Point(342, 18)
        Me.chkZratio.Name = "chkZratio"
        Me.chkZratio.Size = New System.Drawing.Size(54, 17)
        Me.chkZratio.TabIndex = 5
        Me.chkZratio.Text = "z-ratio"
        Me.tltLocalErrorsDialog.SetToolTip(Me.chkZratio, "Error ratio z")
        Me.chkZratio.UseVisualStyleBackColor = True
        '
        'chkSQE
        '
        Me.chkSQE.AutoSize = True
        Me.chkSQE.Location = New System.Drawing.Point(278, 18)
        Me.chkSQE.Name = "chkSQE"
        Me.chkSQE.Size = New System.Drawing.Size(48, 17)
        Me.chkSQE.TabIndex = 4
        Me.chkSQE.Tag = "Squared Relative Error"
        Me.chkSQE.Text = "SQE"
        Me.chkSQE.UseVisualStyleBackColor = True
        '
        'chkRES
        '
        Me.chkRES.AutoSize = True
        Me.chkRES.Location = New System.Drawing.Point(214, 18)
        Me.chkRES.Name = "chkRES"
        Me.chkRES.Size = New System.Drawing.Size(48, 17)
        Me.chkRES.TabIndex = 3
        Me.chkRES.Text = "RES"
        Me.tltLocalErrorsDialog.SetToolTip(Me.chkRES, "Residual Error")
        Me.chkRES.UseVisualStyleBackColor = True
        '
        'chkAE
        '
        Me.chkAE.AutoSize = True
        Me.chkAE.Location = New System.Drawing.Point(158, 19)
        Me.chkAE.Name = "chkAE"
        Me.chkAE.Size = New System.Drawing.Size(40, 17)
        Me.chkAE.TabIndex = 2
        Me.chkAE.Text = "AE"
        Me.tltLocalErrorsDialog.SetToolTip(Me.chkAE, "Absolute Error")
        Me.chkAE.UseVisualStyleBackColor = True
        '
        'chkMER
        '
        Me.chkMER.AutoSize = True
        Me.chkMER.Location = New System.Drawing.Point(92, 19)
        Me.chkMER.Name = "chkMER"
        Me.chkMER.Size = New System.Drawing.Size(50, 17)
        Me.chkMER.TabIndex = 1
        Me.chkMER.Text = "MER"
        Me.tltLocalErrorsDialog.SetToolTip(Me.chkMER, "Magnitude of Relative Error to the Estimate")
        Me.chkMER.UseVisualStyleBackColor = True
        '
        'chkMRE
        '
        Me.chkMRE.AutoSize = True
        Me.chkMRE.Location = New System.Drawing.Point(26, 19)
        Me.chkMRE.Name = "chkMRE"
        Me.chkMRE.Size = New System.Drawing.Size(50, 17)
        Me.chkMRE.TabIndex = 0
        Me.chkMRE.Text = "MRE"
        Me.tltLocalErrorsDialog.SetToolTip(Me.chkMRE, "Magnitude of Relative Error")
        Me.chkMRE.UseVisualStyleBackColor = True
        '
        'cbActualDependentVariable
        '
        Me.cbActualDependentVariable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbActualDependentVariable.FormattingEnabled = True
        Me.cbActualDependentVariable.Location = New System.Drawing.Point(272, 47)
        Me.cbActualDependentVariable.Name = "cbActualDependentVariable"
        Me.cbActualDependentVariable.Size = New System.Drawing.Size(200, 21)
        Me.cbActualDependentVariable.TabIndex = 12
        '
        'lblPredictions
        '
        Me.lblPredictions.AutoSize = True
        Me.lblPredictions.Location = New System.Drawing.Point(272, 74)
        Me.lblPredictions.Name = "lblPredictions"
        Me.lblPredictions.Size = New System.Drawing.Size(62, 13)
        Me.lblPredictions.TabIndex = 11
        Me.lblPredictions.Text = "Predictions:"
        '
        'lblActualDependentVariable
        '
        Me.lblActualDependentVariable.AutoSize = True
        Me.lblActualDependentVariable.Location = New System.Drawing.Point(272, 28)
        Me.lblActualDependentVariable.Name = "lblActualDependentVariable"
        Me.lblActualDependentVariable.Size = New System.Drawing.Size(137, 13)
        Me.lblActualDependentVariable.TabIndex = 9
        Me.lblActualDependentVariable.Text = "Actual Dependent Variable:"
        '
        'gbOptions
        '
        Me.gbOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOptions.Controls.Add(Me.chkExportToFile)
        Me.gbOptions.Controls.Add(Me.chkCreateNewSheet)
        Me.gbOptions.Controls.Add(Me.chkAppendToDatagrid)
        Me.gbOptions.Location = New System.Drawing.Point(12, 304)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(460, 50)
        Me.gbOptions.TabIndex = 8
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "Options"
        '
        'chkExportToFile
        '
        Me.chkExportToFile.AutoSize = True
        Me.chkExportToFile.Location = New System.Drawing.Point(292, 19)
        Me.chkExportToFile.Name = "chkExportToFile"
        Me.chkExportToFile.Size = New System.Drawing.Size(87, 17)
        Me.chkExportToFile.TabIndex = 9
        Me.chkExportToFile.Text = "Export to File"
        Me.chkExportToFile.UseVisualStyleBackColor = True
        '
        'chkCreateNewSheet
        '
        Me.chkCreateNewSheet.AutoSize = True
        Me.chkCreateNewSheet.Location = New System.Drawing.Point(173, 19)
        Me.chkCreateNewSheet.Name = "chkCreateNewSheet"
        Me.chkCreateNewSheet.Size = New System.Drawing.Size(113, 17)
        Me.chkCreateNewSheet.TabIndex = 8
        Me.chkCreateNewSheet.Text = "Create New Sheet"
        Me.chkCreateNewSheet.UseVisualStyleBackColor = True
        '
        'chkAppendToDatagrid
        '
        Me.chkAppendToDatagrid.AutoSize = True
        Me.chkAppendToDatagrid.Location = New System.Drawing.Point(26, 19)
        Me.chkAppendToDatagrid.Name = "chkAppendToDatagrid"
        Me.chkAppendToDatagrid.Size = New System.Drawing.Size(141, 17)
        Me.chkAppendToDatagrid.TabIndex = 7
        Me.chkAppendToDatagrid.Text = "Append to the Data Grid"
        Me.chkAppendToDatagrid.UseVisualStyleBackColor = True
        '
        'lsbVariables
        '
        Me.lsbVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsbVariables.FormattingEnabled = True
        Me.lsbVariables.HorizontalScrollbar = True
        Me.lsbVariables.Location = New System.Drawing.Point(12, 38)
        Me.lsbVariables.Name = "lsbVariables"
        Me.lsbVariables.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lsbVariables.Size = New System.Drawing.Size(183, 186)
        Me.lsbVariables.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(345, 359)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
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
        Me.btnOK.Location = New System.Drawing.Point(59, 359)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lsbPredictions
        '
        Me.lsbPredictions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsbPredictions.FormattingEnabled = True
        Me.lsbPredictions.HorizontalScrollbar = True
        Me.lsbPredictions.Location = New System.Drawing.Point(272, 90)
        Me.lsbPredictions.Name = "lsbPredictions"
        Me.lsbPredictions.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lsbPredictions.Size = New System.Drawing.Size(200, 134)
        Me.lsbPredictions.TabIndex = 2
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(195, 359)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(92, 23)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnLoadPredictions
        '
        Me.btnLoadPredictions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadPredictions.Location = New System.Drawing.Point(216, 127)
        Me.btnLoadPredictions.Name = "btnLoadPredictions"
        Me.btnLoadPredictions.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadPredictions.TabIndex = 3
        Me.btnLoadPredictions.UseVisualStyleBackColor = True
        '
        'sfdExport
        '
        Me.sfdExport.SupportMultiDottedExtensions = True
        '
        'tltLocalErrorsDialog
        '
        Me.tltLocalErrorsDialog.IsBalloon = True
        Me.tltLocalErrorsDialog.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'frmLocalErrorsDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(484, 394)
        Me.Controls.Add(Me.pnlLocalErrorsDialog)
        Me.Name = "frmLocalErrorsDialog"
        Me.pnlLocalErrorsDialog.ResumeLayout(False)
        Me.pnlLocalErrorsDialog.PerformLayout()
        Me.gbLocalErrors.ResumeLayout(False)
        Me.gbLocalErrors.PerformLayout()
        Me.gbOptions.ResumeLayout(False)
        Me.gbOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlLocalErrorsDialog As System.Windows.Forms.Panel
    Friend WithEvents lblActualDependentVariable As System.Windows.Forms.Label
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkExportToFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateNewSheet As System.Windows.Forms.CheckBox
    Friend WithEvents chkAppendToDatagrid As System.Windows.Forms.CheckBox
    Friend WithEvents lsbVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lsbPredictions As System.Windows.Forms.ListBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnLoadPredictions As System.Windows.Forms.Button
    Friend WithEvents lblPredictions As System.Windows.Forms.Label
    Friend WithEvents cbActualDependentVariable As System.Windows.Forms.ComboBox
    Friend WithEvents sfdExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents gbLocalErrors As System.Windows.Forms.GroupBox
    Friend WithEvents chkMRE As System.Windows.Forms.CheckBox
    Friend WithEvents tltLocalErrorsDialog As System.Windows.Forms.ToolTip
    Friend WithEvents chkOverUnderEstimation As System.Windows.Forms.CheckBox
    Friend WithEvents chkZratio As System.Windows.Forms.CheckBox
    Friend WithEvents chkSQE As System.Windows.Forms.CheckBox
    Friend WithEvents chkRES As System.Windows.Forms.CheckBox
    Friend WithEvents chkAE As System.Windows.Forms.CheckBox
    Friend WithEvents chkMER As System.Windows.Forms.CheckBox
    Friend WithEvents btnDeSelectAll As System.Windows.Forms.Button
End Class
