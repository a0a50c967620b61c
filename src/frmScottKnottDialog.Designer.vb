<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScottKnottDialog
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
        Me.pnlScottKnottDialog = New System.Windows.Forms.Panel()
        Me.cbBlomTransformation = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBlomTransformation = New System.Windows.Forms.Label()
        Me.txtConfidenceLevel = New System.Windows.Forms.TextBox()
        Me.lblExtraInfo = New System.Windows.Forms.Label()
        Me.lblConfidenceLevel = New System.Windows.Forms.Label()
        Me.lsbFromVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lsbToVariables = New System.Windows.Forms.ListBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnLoadVariables = New System.Windows.Forms.Button()
        Me.tltScottKnott = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlScottKnottDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlScottKnottDialog
        '
        Me.pnlScottKnottDialog.AutoScroll = True
        Me.pnlScottKnottDialog.AutoSize = True
        Me.pnlScottKnottDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlScottKnottDialog.Controls.Add(Me.cbBlomTransformation)
        Me.pnlScottKnottDialog.Controls.Add(Me.Label1)
        Me.pnlScottKnottDialog.Controls.Add(Me.lblBlomTransformation)
        Me.pnlScottKnottDialog.Controls.Add(Me.txtConfidenceLevel)
        Me.pnlScottKnottDialog.Controls.Add(Me.lblExtraInfo)
        Me.pnlScottKnottDialog.Controls.Add(Me.lblConfidenceLevel)
        Me.pnlScottKnottDialog.Controls.Add(Me.lsbFromVariables)
        Me.pnlScottKnottDialog.Controls.Add(Me.btnCancel)
        Me.pnlScottKnottDialog.Controls.Add(Me.lblInfo)
        Me.pnlScottKnottDialog.Controls.Add(Me.btnOK)
        Me.pnlScottKnottDialog.Controls.Add(Me.lsbToVariables)
        Me.pnlScottKnottDialog.Controls.Add(Me.btnReset)
        Me.pnlScottKnottDialog.Controls.Add(Me.btnLoadVariables)
        Me.pnlScottKnottDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlScottKnottDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlScottKnottDialog.Name = "pnlScottKnottDialog"
        Me.pnlScottKnottDialog.Size = New System.Drawing.Size(547, 326)
        Me.pnlScottKnottDialog.TabIndex = 26
        '
        'cbBlomTransformation
        '
        Me.cbBlomTransformation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbBlomTransformation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbBlomTransformation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbBlomTransformation.FormattingEnabled = True
        Me.cbBlomTransformation.Location = New System.Drawing.Point(137, 246)
        Me.cbBlomTransformation.Name = "cbBlomTransformation"
        Me.cbBlomTransformation.Size = New System.Drawing.Size(107, 21)
        Me.cbBlomTransformation.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(293, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Local Errors for Prediction Models:"
        '
        'lblBlomTransformation
        '
        Me.lblBlomTransformation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBlomTransformation.AutoSize = True
        Me.lblBlomTransformation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlomTransformation.Location = New System.Drawing.Point(9, 251)
        Me.lblBlomTransformation.Name = "lblBlomTransformation"
        Me.lblBlomTransformation.Size = New System.Drawing.Size(106, 13)
        Me.lblBlomTransformation.TabIndex = 12
        Me.lblBlomTransformation.Text = "Blom Transformation:"
        '
        'txtConfidenceLevel
        '
        Me.txtConfidenceLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtConfidenceLevel.Location = New System.Drawing.Point(416, 248)
        Me.txtConfidenceLevel.Name = "txtConfidenceLevel"
        Me.txtConfidenceLevel.ReadOnly = True
        Me.txtConfidenceLevel.Size = New System.Drawing.Size(119, 20)
        Me.txtConfidenceLevel.TabIndex = 11
        '
        'lblExtraInfo
        '
        Me.lblExtraInfo.AutoSize = True
        Me.lblExtraInfo.Location = New System.Drawing.Point(272, 19)
        Me.lblExtraInfo.Name = "lblExtraInfo"
        Me.lblExtraInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblExtraInfo.TabIndex = 9
        '
        'lblConfidenceLevel
        '
        Me.lblConfidenceLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblConfidenceLevel.AutoSize = True
        Me.lblConfidenceLevel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfidenceLevel.Location = New System.Drawing.Point(293, 251)
        Me.lblConfidenceLevel.Name = "lblConfidenceLevel"
        Me.lblConfidenceLevel.Size = New System.Drawing.Size(93, 13)
        Me.lblConfidenceLevel.TabIndex = 10
        Me.lblConfidenceLevel.Text = "Confidence Level:"
        '
        'lsbFromVariables
        '
        Me.lsbFromVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsbFromVariables.FormattingEnabled = True
        Me.lsbFromVariables.HorizontalScrollbar = True
        Me.lsbFromVariables.Location = New System.Drawing.Point(12, 64)
        Me.lsbFromVariables.Name = "lsbFromVariables"
        Me.lsbFromVariables.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lsbFromVariables.Size = New System.Drawing.Size(232, 173)
        Me.lsbFromVariables.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(416, 291)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 23)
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
        Me.btnOK.Location = New System.Drawing.Point(44, 291)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lsbToVariables
        '
        Me.lsbToVariables.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsbToVariables.FormattingEnabled = True
        Me.lsbToVariables.HorizontalScrollbar = True
        Me.lsbToVariables.Location = New System.Drawing.Point(296, 64)
        Me.lsbToVariables.Name = "lsbToVariables"
        Me.lsbToVariables.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lsbToVariables.Size = New System.Drawing.Size(239, 173)
        Me.lsbToVariables.TabIndex = 2
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(195, 291)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(155, 23)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnLoadVariables
        '
        Me.btnLoadVariables.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadVariables.Location = New System.Drawing.Point(250, 116)
        Me.btnLoadVariables.Name = "btnLoadVariables"
        Me.btnLoadVariables.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadVariables.TabIndex = 3
        Me.btnLoadVariables.UseVisualStyleBackColor = True
        '
        'tltScottKnott
        '
        Me.tltScottKnott.IsBalloon = True
        Me.tltScottKnott.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltScottKnott.ToolTipTitle = "Tip:"
        '
        'frmScottKnottDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(547, 326)
        Me.Controls.Add(Me.pnlScottKnottDialog)
        Me.Name = "frmScottKnottDialog"
        Me.pnlScottKnottDialog.ResumeLayout(False)
        Me.pnlScottKnottDialog.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlScottKnottDialog As System.Windows.Forms.Panel
    Friend WithEvents lblBlomTransformation As System.Windows.Forms.Label
    Friend WithEvents lblExtraInfo As System.Windows.Forms.Label
    Friend WithEvents lblConfidenceLevel As System.Windows.Forms.Label
    Friend WithEvents lsbFromVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lsbToVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnLoadVariables As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtConfidenceLevel As System.Windows.Forms.TextBox
    Friend WithEvents cbBlomTransformation As System.Windows.Forms.ComboBox
    Friend WithEvents tltScottKnott As System.Windows.Forms.ToolTip
End Class
