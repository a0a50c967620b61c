<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBootstrapDialog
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
        Me.pnlVariablesChoice = New System.Windows.Forms.Panel()
        Me.lblLocalErrors = New System.Windows.Forms.Label()
        Me.txtBootstrapSamples = New System.Windows.Forms.TextBox()
        Me.lblBootstrapSamples = New System.Windows.Forms.Label()
        Me.txtConfidenceLevel = New System.Windows.Forms.TextBox()
        Me.lblExtraInfo = New System.Windows.Forms.Label()
        Me.lblConfidenceLevel = New System.Windows.Forms.Label()
        Me.lsbFromVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnLoadVariables = New System.Windows.Forms.Button()
        Me.tltBootstrapDialog = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbLocalErrors = New System.Windows.Forms.ComboBox()
        Me.pnlVariablesChoice.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlVariablesChoice
        '
        Me.pnlVariablesChoice.AutoScroll = True
        Me.pnlVariablesChoice.AutoSize = True
        Me.pnlVariablesChoice.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlVariablesChoice.Controls.Add(Me.cbLocalErrors)
        Me.pnlVariablesChoice.Controls.Add(Me.lblLocalErrors)
        Me.pnlVariablesChoice.Controls.Add(Me.txtBootstrapSamples)
        Me.pnlVariablesChoice.Controls.Add(Me.lblBootstrapSamples)
        Me.pnlVariablesChoice.Controls.Add(Me.txtConfidenceLevel)
        Me.pnlVariablesChoice.Controls.Add(Me.lblExtraInfo)
        Me.pnlVariablesChoice.Controls.Add(Me.lblConfidenceLevel)
        Me.pnlVariablesChoice.Controls.Add(Me.lsbFromVariables)
        Me.pnlVariablesChoice.Controls.Add(Me.btnCancel)
        Me.pnlVariablesChoice.Controls.Add(Me.lblInfo)
        Me.pnlVariablesChoice.Controls.Add(Me.btnOK)
        Me.pnlVariablesChoice.Controls.Add(Me.btnReset)
        Me.pnlVariablesChoice.Controls.Add(Me.btnLoadVariables)
        Me.pnlVariablesChoice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVariablesChoice.Location = New System.Drawing.Point(0, 0)
        Me.pnlVariablesChoice.Name = "pnlVariablesChoice"
        Me.pnlVariablesChoice.Size = New System.Drawing.Size(484, 214)
        Me.pnlVariablesChoice.TabIndex = 25
        '
        'lblLocalErrors
        '
        Me.lblLocalErrors.AutoSize = True
        Me.lblLocalErrors.Location = New System.Drawing.Point(272, 38)
        Me.lblLocalErrors.Name = "lblLocalErrors"
        Me.lblLocalErrors.Size = New System.Drawing.Size(66, 13)
        Me.lblLocalErrors.TabIndex = 14
        Me.lblLocalErrors.Text = "Local Errors:"
        '
        'txtBootstrapSamples
        '
        Me.txtBootstrapSamples.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBootstrapSamples.Location = New System.Drawing.Point(340, 139)
        Me.txtBootstrapSamples.Name = "txtBootstrapSamples"
        Me.txtBootstrapSamples.ReadOnly = True
        Me.txtBootstrapSamples.Size = New System.Drawing.Size(132, 20)
        Me.txtBootstrapSamples.TabIndex = 13
        '
        'lblBootstrapSamples
        '
        Me.lblBootstrapSamples.AutoSize = True
        Me.lblBootstrapSamples.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBootstrapSamples.Location = New System.Drawing.Point(214, 142)
        Me.lblBootstrapSamples.Name = "lblBootstrapSamples"
        Me.lblBootstrapSamples.Size = New System.Drawing.Size(98, 13)
        Me.lblBootstrapSamples.TabIndex = 12
        Me.lblBootstrapSamples.Text = "Bootstrap Samples:"
        '
        'txtConfidenceLevel
        '
        Me.txtConfidenceLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConfidenceLevel.Location = New System.Drawing.Point(340, 101)
        Me.txtConfidenceLevel.Name = "txtConfidenceLevel"
        Me.txtConfidenceLevel.ReadOnly = True
        Me.txtConfidenceLevel.Size = New System.Drawing.Size(132, 20)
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
        Me.lblConfidenceLevel.AutoSize = True
        Me.lblConfidenceLevel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfidenceLevel.Location = New System.Drawing.Point(214, 101)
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
        Me.lsbFromVariables.Location = New System.Drawing.Point(12, 38)
        Me.lsbFromVariables.Name = "lsbFromVariables"
        Me.lsbFromVariables.Size = New System.Drawing.Size(183, 121)
        Me.lsbFromVariables.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(345, 179)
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
        Me.btnOK.Location = New System.Drawing.Point(59, 179)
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
        Me.btnReset.Location = New System.Drawing.Point(195, 179)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(92, 23)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnLoadVariables
        '
        Me.btnLoadVariables.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadVariables.Location = New System.Drawing.Point(216, 45)
        Me.btnLoadVariables.Name = "btnLoadVariables"
        Me.btnLoadVariables.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadVariables.TabIndex = 3
        Me.btnLoadVariables.UseVisualStyleBackColor = True
        '
        'tltBootstrapDialog
        '
        Me.tltBootstrapDialog.IsBalloon = True
        Me.tltBootstrapDialog.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltBootstrapDialog.ToolTipTitle = "Tip:"
        '
        'cbLocalErrors
        '
        Me.cbLocalErrors.FormattingEnabled = True
        Me.cbLocalErrors.Location = New System.Drawing.Point(275, 59)
        Me.cbLocalErrors.Name = "cbLocalErrors"
        Me.cbLocalErrors.Size = New System.Drawing.Size(196, 21)
        Me.cbLocalErrors.TabIndex = 15
        '
        'frmBootstrapDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(484, 214)
        Me.Controls.Add(Me.pnlVariablesChoice)
        Me.Name = "frmBootstrapDialog"
        Me.pnlVariablesChoice.ResumeLayout(False)
        Me.pnlVariablesChoice.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlVariablesChoice As System.Windows.Forms.Panel
    Friend WithEvents txtConfidenceLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblExtraInfo As System.Windows.Forms.Label
    Friend WithEvents lblConfidenceLevel As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents txtBootstrapSamples As System.Windows.Forms.TextBox
    Friend WithEvents lblBootstrapSamples As System.Windows.Forms.Label
    Friend WithEvents lsbFromVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnLoadVariables As System.Windows.Forms.Button
    Friend WithEvents tltBootstrapDialog As System.Windows.Forms.ToolTip
    Friend WithEvents lblLocalErrors As System.Windows.Forms.Label
    Friend WithEvents cbLocalErrors As System.Windows.Forms.ComboBox
End Class
