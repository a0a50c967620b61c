<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartialComparisonDialog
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
        Me.pnlPartialComparisonDialog = New System.Windows.Forms.Panel()
        Me.lblReplicates = New System.Windows.Forms.Label()
        Me.txtReplicates = New System.Windows.Forms.TextBox()
        Me.btnLoadLocalErrors2 = New System.Windows.Forms.Button()
        Me.cbLocalErrors2 = New System.Windows.Forms.ComboBox()
        Me.lblLocalErrors2 = New System.Windows.Forms.Label()
        Me.txtPercentileValue = New System.Windows.Forms.TextBox()
        Me.lblPercentileValue = New System.Windows.Forms.Label()
        Me.btnLoadLocalErrors1 = New System.Windows.Forms.Button()
        Me.cbLocalErrors1 = New System.Windows.Forms.ComboBox()
        Me.cbIndicatorVariable = New System.Windows.Forms.ComboBox()
        Me.lblLocalErrors1 = New System.Windows.Forms.Label()
        Me.lblIndicatorVariable = New System.Windows.Forms.Label()
        Me.lsbVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnLoadIndicatorVariable = New System.Windows.Forms.Button()
        Me.tltPartialcomparison = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlPartialComparisonDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPartialComparisonDialog
        '
        Me.pnlPartialComparisonDialog.AutoScroll = True
        Me.pnlPartialComparisonDialog.AutoSize = True
        Me.pnlPartialComparisonDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlPartialComparisonDialog.Controls.Add(Me.lblReplicates)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.txtReplicates)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.btnLoadLocalErrors2)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.cbLocalErrors2)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.lblLocalErrors2)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.txtPercentileValue)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.lblPercentileValue)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.btnLoadLocalErrors1)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.cbLocalErrors1)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.cbIndicatorVariable)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.lblLocalErrors1)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.lblIndicatorVariable)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.lsbVariables)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.btnCancel)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.lblInfo)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.btnOK)
        Me.pnlPartialComparisonDialog.Controls.Add(Me.btnLoadIndicatorVariable)
        Me.pnlPartialComparisonDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartialComparisonDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartialComparisonDialog.Name = "pnlPartialComparisonDialog"
        Me.pnlPartialComparisonDialog.Size = New System.Drawing.Size(464, 371)
        Me.pnlPartialComparisonDialog.TabIndex = 28
        '
        'lblReplicates
        '
        Me.lblReplicates.AutoSize = True
        Me.lblReplicates.Location = New System.Drawing.Point(208, 272)
        Me.lblReplicates.Name = "lblReplicates"
        Me.lblReplicates.Size = New System.Drawing.Size(70, 13)
        Me.lblReplicates.TabIndex = 26
        Me.lblReplicates.Text = "B Replicates:"
        '
        'txtReplicates
        '
        Me.txtReplicates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReplicates.Location = New System.Drawing.Point(345, 269)
        Me.txtReplicates.Name = "txtReplicates"
        Me.txtReplicates.ReadOnly = True
        Me.txtReplicates.Size = New System.Drawing.Size(104, 20)
        Me.txtReplicates.TabIndex = 25
        '
        'btnLoadLocalErrors2
        '
        Me.btnLoadLocalErrors2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadLocalErrors2.Location = New System.Drawing.Point(211, 209)
        Me.btnLoadLocalErrors2.Name = "btnLoadLocalErrors2"
        Me.btnLoadLocalErrors2.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadLocalErrors2.TabIndex = 24
        Me.btnLoadLocalErrors2.UseVisualStyleBackColor = True
        '
        'cbLocalErrors2
        '
        Me.cbLocalErrors2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLocalErrors2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbLocalErrors2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbLocalErrors2.FormattingEnabled = True
        Me.cbLocalErrors2.Location = New System.Drawing.Point(272, 225)
        Me.cbLocalErrors2.Name = "cbLocalErrors2"
        Me.cbLocalErrors2.Size = New System.Drawing.Size(180, 21)
        Me.cbLocalErrors2.TabIndex = 23
        '
        'lblLocalErrors2
        '
        Me.lblLocalErrors2.AutoSize = True
        Me.lblLocalErrors2.Location = New System.Drawing.Point(272, 209)
        Me.lblLocalErrors2.Name = "lblLocalErrors2"
        Me.lblLocalErrors2.Size = New System.Drawing.Size(75, 13)
        Me.lblLocalErrors2.TabIndex = 22
        Me.lblLocalErrors2.Text = "Local Errors 2:"
        '
        'txtPercentileValue
        '
        Me.txtPercentileValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPercentileValue.Location = New System.Drawing.Point(345, 100)
        Me.txtPercentileValue.Name = "txtPercentileValue"
        Me.txtPercentileValue.ReadOnly = True
        Me.txtPercentileValue.Size = New System.Drawing.Size(107, 20)
        Me.txtPercentileValue.TabIndex = 19
        '
        'lblPercentileValue
        '
        Me.lblPercentileValue.AutoSize = True
        Me.lblPercentileValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercentileValue.Location = New System.Drawing.Point(208, 103)
        Me.lblPercentileValue.Name = "lblPercentileValue"
        Me.lblPercentileValue.Size = New System.Drawing.Size(87, 13)
        Me.lblPercentileValue.TabIndex = 18
        Me.lblPercentileValue.Text = "Percentile Value:"
        '
        'btnLoadLocalErrors1
        '
        Me.btnLoadLocalErrors1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadLocalErrors1.Location = New System.Drawing.Point(211, 146)
        Me.btnLoadLocalErrors1.Name = "btnLoadLocalErrors1"
        Me.btnLoadLocalErrors1.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadLocalErrors1.TabIndex = 14
        Me.btnLoadLocalErrors1.UseVisualStyleBackColor = True
        '
        'cbLocalErrors1
        '
        Me.cbLocalErrors1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLocalErrors1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbLocalErrors1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbLocalErrors1.FormattingEnabled = True
        Me.cbLocalErrors1.Location = New System.Drawing.Point(272, 162)
        Me.cbLocalErrors1.Name = "cbLocalErrors1"
        Me.cbLocalErrors1.Size = New System.Drawing.Size(180, 21)
        Me.cbLocalErrors1.TabIndex = 13
        '
        'cbIndicatorVariable
        '
        Me.cbIndicatorVariable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbIndicatorVariable.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbIndicatorVariable.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbIndicatorVariable.FormattingEnabled = True
        Me.cbIndicatorVariable.Location = New System.Drawing.Point(272, 58)
        Me.cbIndicatorVariable.Name = "cbIndicatorVariable"
        Me.cbIndicatorVariable.Size = New System.Drawing.Size(180, 21)
        Me.cbIndicatorVariable.TabIndex = 12
        '
        'lblLocalErrors1
        '
        Me.lblLocalErrors1.AutoSize = True
        Me.lblLocalErrors1.Location = New System.Drawing.Point(272, 146)
        Me.lblLocalErrors1.Name = "lblLocalErrors1"
        Me.lblLocalErrors1.Size = New System.Drawing.Size(75, 13)
        Me.lblLocalErrors1.TabIndex = 11
        Me.lblLocalErrors1.Text = "Local Errors 1:"
        '
        'lblIndicatorVariable
        '
        Me.lblIndicatorVariable.AutoSize = True
        Me.lblIndicatorVariable.Location = New System.Drawing.Point(272, 42)
        Me.lblIndicatorVariable.Name = "lblIndicatorVariable"
        Me.lblIndicatorVariable.Size = New System.Drawing.Size(92, 13)
        Me.lblIndicatorVariable.TabIndex = 9
        Me.lblIndicatorVariable.Text = "Indicator Variable:"
        '
        'lsbVariables
        '
        Me.lsbVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsbVariables.FormattingEnabled = True
        Me.lsbVariables.HorizontalScrollbar = True
        Me.lsbVariables.Location = New System.Drawing.Point(12, 38)
        Me.lsbVariables.Name = "lsbVariables"
        Me.lsbVariables.Size = New System.Drawing.Size(183, 251)
        Me.lsbVariables.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(264, 336)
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
        Me.btnOK.Location = New System.Drawing.Point(55, 336)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(140, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnLoadIndicatorVariable
        '
        Me.btnLoadIndicatorVariable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadIndicatorVariable.Location = New System.Drawing.Point(211, 44)
        Me.btnLoadIndicatorVariable.Name = "btnLoadIndicatorVariable"
        Me.btnLoadIndicatorVariable.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadIndicatorVariable.TabIndex = 3
        Me.btnLoadIndicatorVariable.UseVisualStyleBackColor = True
        '
        'tltPartialcomparison
        '
        Me.tltPartialcomparison.IsBalloon = True
        Me.tltPartialcomparison.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltPartialcomparison.ToolTipTitle = "Tip:"
        '
        'frmPartialComparisonDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 371)
        Me.Controls.Add(Me.pnlPartialComparisonDialog)
        Me.Name = "frmPartialComparisonDialog"
        Me.pnlPartialComparisonDialog.ResumeLayout(False)
        Me.pnlPartialComparisonDialog.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlPartialComparisonDialog As System.Windows.Forms.Panel
    Friend WithEvents txtPercentileValue As System.Windows.Forms.TextBox
    Friend WithEvents lblPercentileValue As System.Windows.Forms.Label
    Friend WithEvents btnLoadLocalErrors1 As System.Windows.Forms.Button
    Friend WithEvents cbLocalErrors1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbIndicatorVariable As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocalErrors1 As System.Windows.Forms.Label
    Friend WithEvents lblIndicatorVariable As System.Windows.Forms.Label
    Friend WithEvents lsbVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnLoadIndicatorVariable As System.Windows.Forms.Button
    Friend WithEvents btnLoadLocalErrors2 As System.Windows.Forms.Button
    Friend WithEvents cbLocalErrors2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocalErrors2 As System.Windows.Forms.Label
    Friend WithEvents lblReplicates As System.Windows.Forms.Label
    Friend WithEvents txtReplicates As System.Windows.Forms.TextBox
    Friend WithEvents tltPartialcomparison As System.Windows.Forms.ToolTip
End Class
