<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverUnderEstimationDialog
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
        Me.pnlOverUnderEstimationDialog = New System.Windows.Forms.Panel()
        Me.lblReplicates = New System.Windows.Forms.Label()
        Me.txtReplicates = New System.Windows.Forms.TextBox()
        Me.btnLoadOverUnderEstimation = New System.Windows.Forms.Button()
        Me.cbOverUnderEstimation = New System.Windows.Forms.ComboBox()
        Me.cbLocalErrors = New System.Windows.Forms.ComboBox()
        Me.lblOverUnderEstimation = New System.Windows.Forms.Label()
        Me.lblLocalErrors = New System.Windows.Forms.Label()
        Me.lsbVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnLoadLocalErrors = New System.Windows.Forms.Button()
        Me.tltOverUnderEstimation = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlOverUnderEstimationDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlOverUnderEstimationDialog
        '
        Me.pnlOverUnderEstimationDialog.AutoScroll = True
        Me.pnlOverUnderEstimationDialog.AutoSize = True
        Me.pnlOverUnderEstimationDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.lblReplicates)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.txtReplicates)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.btnLoadOverUnderEstimation)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.cbOverUnderEstimation)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.cbLocalErrors)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.lblOverUnderEstimation)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.lblLocalErrors)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.lsbVariables)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.btnCancel)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.lblInfo)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.btnOK)
        Me.pnlOverUnderEstimationDialog.Controls.Add(Me.btnLoadLocalErrors)
        Me.pnlOverUnderEstimationDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOverUnderEstimationDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlOverUnderEstimationDialog.Name = "pnlOverUnderEstimationDialog"
        Me.pnlOverUnderEstimationDialog.Size = New System.Drawing.Size(464, 284)
        Me.pnlOverUnderEstimationDialog.TabIndex = 26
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
        'btnLoadOverUnderEstimation
        '
        Me.btnLoadOverUnderEstimation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadOverUnderEstimation.Location = New System.Drawing.Point(211, 110)
        Me.btnLoadOverUnderEstimation.Name = "btnLoadOverUnderEstimation"
        Me.btnLoadOverUnderEstimation.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadOverUnderEstimation.TabIndex = 14
        Me.btnLoadOverUnderEstimation.UseVisualStyleBackColor = True
        '
        'cbOverUnderEstimation
        '
        Me.cbOverUnderEstimation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbOverUnderEstimation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbOverUnderEstimation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbOverUnderEstimation.FormattingEnabled = True
        Me.cbOverUnderEstimation.Location = New System.Drawing.Point(272, 126)
        Me.cbOverUnderEstimation.Name = "cbOverUnderEstimation"
        Me.cbOverUnderEstimation.Size = New System.Drawing.Size(180, 21)
        Me.cbOverUnderEstimation.TabIndex = 13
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
        'lblOverUnderEstimation
        '
        Me.lblOverUnderEstimation.AutoSize = True
        Me.lblOverUnderEstimation.Location = New System.Drawing.Point(272, 110)
        Me.lblOverUnderEstimation.Name = "lblOverUnderEstimation"
        Me.lblOverUnderEstimation.Size = New System.Drawing.Size(146, 13)
        Me.lblOverUnderEstimation.TabIndex = 11
        Me.lblOverUnderEstimation.Text = "Under/Ovestimation Variable:"
        '
        'lblLocalErrors
        '
        Me.lblLocalErrors.AutoSize = True
        Me.lblLocalErrors.Location = New System.Drawing.Point(272, 42)
        Me.lblLocalErrors.Name = "lblLocalErrors"
        Me.lblLocalErrors.Size = New System.Drawing.Size(66, 13)
        Me.lblLocalErrors.TabIndex = 9
        Me.lblLocalErrors.Text = "Local Errors:"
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
        'tltOverUnderEstimation
        '
        Me.tltOverUnderEstimation.IsBalloon = True
        Me.tltOverUnderEstimation.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltOverUnderEstimation.ToolTipTitle = "Tip:"
        '
        'frmOverUnderEstimationDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 284)
        Me.Controls.Add(Me.pnlOverUnderEstimationDialog)
        Me.Name = "frmOverUnderEstimationDialog"
        Me.pnlOverUnderEstimationDialog.ResumeLayout(False)
        Me.pnlOverUnderEstimationDialog.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlOverUnderEstimationDialog As System.Windows.Forms.Panel
    Friend WithEvents cbLocalErrors As System.Windows.Forms.ComboBox
    Friend WithEvents lblOverUnderEstimation As System.Windows.Forms.Label
    Friend WithEvents lblLocalErrors As System.Windows.Forms.Label
    Friend WithEvents lsbVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnLoadLocalErrors As System.Windows.Forms.Button
    Friend WithEvents btnLoadOverUnderEstimation As System.Windows.Forms.Button
    Friend WithEvents cbOverUnderEstimation As System.Windows.Forms.ComboBox
    Friend WithEvents lblReplicates As System.Windows.Forms.Label
    Friend WithEvents txtReplicates As System.Windows.Forms.TextBox
    Friend WithEvents tltOverUnderEstimation As System.Windows.Forms.ToolTip
End Class
