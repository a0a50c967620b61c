<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMeanModelDialog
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
        Me.pnlMeanModelDialog = New System.Windows.Forms.Panel()
        Me.cbActualDependentVariable = New System.Windows.Forms.ComboBox()
        Me.lblActualDependentVariable = New System.Windows.Forms.Label()
        Me.gbOptions = New System.Windows.Forms.GroupBox()
        Me.chkExportToFile = New System.Windows.Forms.CheckBox()
        Me.chkCreateNewSheet = New System.Windows.Forms.CheckBox()
        Me.chkAppendToDatagrid = New System.Windows.Forms.CheckBox()
        Me.lsbFromVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnLoadActualDependentVariable = New System.Windows.Forms.Button()
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog()
        Me.tltMeanModel = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMeanModelDialog.SuspendLayout()
        Me.gbOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMeanModelDialog
        '
        Me.pnlMeanModelDialog.AutoScroll = True
        Me.pnlMeanModelDialog.AutoSize = True
        Me.pnlMeanModelDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlMeanModelDialog.Controls.Add(Me.cbActualDependentVariable)
        Me.pnlMeanModelDialog.Controls.Add(Me.lblActualDependentVariable)
        Me.pnlMeanModelDialog.Controls.Add(Me.gbOptions)
        Me.pnlMeanModelDialog.Controls.Add(Me.lsbFromVariables)
        Me.pnlMeanModelDialog.Controls.Add(Me.btnCancel)
        Me.pnlMeanModelDialog.Controls.Add(Me.lblInfo)
        Me.pnlMeanModelDialog.Controls.Add(Me.btnOK)
        Me.pnlMeanModelDialog.Controls.Add(Me.btnReset)
        Me.pnlMeanModelDialog.Controls.Add(Me.btnLoadActualDependentVariable)
        Me.pnlMeanModelDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMeanModelDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlMeanModelDialog.Name = "pnlMeanModelDialog"
        Me.pnlMeanModelDialog.Size = New System.Drawing.Size(445, 275)
        Me.pnlMeanModelDialog.TabIndex = 25
        '
        'cbActualDependentVariable
        '
        Me.cbActualDependentVariable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbActualDependentVariable.FormattingEnabled = True
        Me.cbActualDependentVariable.Location = New System.Drawing.Point(257, 46)
        Me.cbActualDependentVariable.Name = "cbActualDependentVariable"
        Me.cbActualDependentVariable.Size = New System.Drawing.Size(170, 21)
        Me.cbActualDependentVariable.TabIndex = 10
        '
        'lblActualDependentVariable
        '
        Me.lblActualDependentVariable.AutoSize = True
        Me.lblActualDependentVariable.Location = New System.Drawing.Point(254, 30)
        Me.lblActualDependentVariable.Name = "lblActualDependentVariable"
        Me.lblActualDependentVariable.Size = New System.Drawing.Size(134, 13)
        Me.lblActualDependentVariable.TabIndex = 9
        Me.lblActualDependentVariable.Text = "Actual Dependent Variable"
        '
        'gbOptions
        '
        Me.gbOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOptions.Controls.Add(Me.chkExportToFile)
        Me.gbOptions.Controls.Add(Me.chkCreateNewSheet)
        Me.gbOptions.Controls.Add(Me.chkAppendToDatagrid)
        Me.gbOptions.Location = New System.Drawing.Point(211, 79)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(216, 149)
        Me.gbOptions.TabIndex = 8
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "Options"
        '
        'chkExportToFile
        '
        Me.chkExportToFile.AutoSize = True
        Me.chkExportToFile.Location = New System.Drawing.Point(26, 70)
        Me.chkExportToFile.Name = "chkExportToFile"
        Me.chkExportToFile.Size = New System.Drawing.Size(87, 17)
        Me.chkExportToFile.TabIndex = 9
        Me.chkExportToFile.Text = "Export to File"
        Me.chkExportToFile.UseVisualStyleBackColor = True
        '
        'chkCreateNewSheet
        '
        Me.chkCreateNewSheet.AutoSize = True
        Me.chkCreateNewSheet.Location = New System.Drawing.Point(26, 109)
        Me.chkCreateNewSheet.Name = "chkCreateNewSheet"
        Me.chkCreateNewSheet.Size = New System.Drawing.Size(113, 17)
        Me.chkCreateNewSheet.TabIndex = 8
        Me.chkCreateNewSheet.Text = "Create New Sheet"
        Me.chkCreateNewSheet.UseVisualStyleBackColor = True
        '
        'chkAppendToDatagrid
        '
        Me.chkAppendToDatagrid.AutoSize = True
        Me.chkAppendToDatagrid.Location = New System.Drawing.Point(26, 30)
        Me.chkAppendToDatagrid.Name = "chkAppendToDatagrid"
        Me.chkAppendToDatagrid.Size = New System.Drawing.Size(141, 17)
        Me.chkAppendToDatagrid.TabIndex = 7
        Me.chkAppendToDatagrid.Text = "Append to the Data Grid"
        Me.chkAppendToDatagrid.UseVisualStyleBackColor = True
        '
        'lsbFromVariables
        '
        Me.lsbFromVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsbFromVariables.FormattingEnabled = True
        Me.lsbFromVariables.HorizontalScrollbar = True
        Me.lsbFromVariables.Location = New System.Drawing.Point(12, 38)
        Me.lsbFromVariables.Name = "lsbFromVariables"
        Me.lsbFromVariables.Size = New System.Drawing.Size(183, 186)
        Me.lsbFromVariables.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(306, 240)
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
        Me.btnOK.Location = New System.Drawing.Point(59, 240)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(173, 240)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(78, 23)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnLoadActualDependentVariable
        '
        Me.btnLoadActualDependentVariable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadActualDependentVariable.Location = New System.Drawing.Point(211, 38)
        Me.btnLoadActualDependentVariable.Name = "btnLoadActualDependentVariable"
        Me.btnLoadActualDependentVariable.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadActualDependentVariable.TabIndex = 3
        Me.btnLoadActualDependentVariable.UseVisualStyleBackColor = True
        '
        'sfdExport
        '
        Me.sfdExport.SupportMultiDottedExtensions = True
        '
        'tltMeanModel
        '
        Me.tltMeanModel.IsBalloon = True
        Me.tltMeanModel.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltMeanModel.ToolTipTitle = "Tip:"
        '
        'frmMeanModelDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(445, 275)
        Me.Controls.Add(Me.pnlMeanModelDialog)
        Me.Name = "frmMeanModelDialog"
        Me.pnlMeanModelDialog.ResumeLayout(False)
        Me.pnlMeanModelDialog.PerformLayout()
        Me.gbOptions.ResumeLayout(False)
        Me.gbOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMeanModelDialog As System.Windows.Forms.Panel
    Friend WithEvents lblActualDependentVariable As System.Windows.Forms.Label
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkExportToFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateNewSheet As System.Windows.Forms.CheckBox
    Friend WithEvents chkAppendToDatagrid As System.Windows.Forms.CheckBox
    Friend WithEvents lsbFromVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnLoadActualDependentVariable As System.Windows.Forms.Button
    Friend WithEvents sfdExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tltMeanModel As System.Windows.Forms.ToolTip
    Friend WithEvents cbActualDependentVariable As System.Windows.Forms.ComboBox
End Class
