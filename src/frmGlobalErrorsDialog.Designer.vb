<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalErrorsDialog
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
        Me.pnlGlobalErrorsDialog = New System.Windows.Forms.Panel()
        Me.lblLocalErrors = New System.Windows.Forms.Label()
        Me.lblExtraInfo = New System.Windows.Forms.Label()
        Me.lsbFromVariables = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lsbLocalErrors = New System.Windows.Forms.ListBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnLoadVariables = New System.Windows.Forms.Button()
        Me.tltGlobalErrors = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlGlobalErrorsDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGlobalErrorsDialog
        '
        Me.pnlGlobalErrorsDialog.AutoScroll = True
        Me.pnlGlobalErrorsDialog.AutoSize = True
        Me.pnlGlobalErrorsDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.lblLocalErrors)
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.lblExtraInfo)
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.lsbFromVariables)
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.btnCancel)
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.lblInfo)
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.btnOK)
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.lsbLocalErrors)
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.btnReset)
        Me.pnlGlobalErrorsDialog.Controls.Add(Me.btnLoadVariables)
        Me.pnlGlobalErrorsDialog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGlobalErrorsDialog.Location = New System.Drawing.Point(0, 0)
        Me.pnlGlobalErrorsDialog.Name = "pnlGlobalErrorsDialog"
        Me.pnlGlobalErrorsDialog.Size = New System.Drawing.Size(540, 343)
        Me.pnlGlobalErrorsDialog.TabIndex = 27
        '
        'lblLocalErrors
        '
        Me.lblLocalErrors.AutoSize = True
        Me.lblLocalErrors.Location = New System.Drawing.Point(296, 45)
        Me.lblLocalErrors.Name = "lblLocalErrors"
        Me.lblLocalErrors.Size = New System.Drawing.Size(66, 13)
        Me.lblLocalErrors.TabIndex = 10
        Me.lblLocalErrors.Text = "Local Errors:"
        '
        'lblExtraInfo
        '
        Me.lblExtraInfo.AutoSize = True
        Me.lblExtraInfo.Location = New System.Drawing.Point(272, 19)
        Me.lblExtraInfo.Name = "lblExtraInfo"
        Me.lblExtraInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblExtraInfo.TabIndex = 9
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
        Me.lsbFromVariables.Size = New System.Drawing.Size(232, 225)
        Me.lsbFromVariables.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(409, 308)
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
        Me.btnOK.Location = New System.Drawing.Point(44, 308)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lsbLocalErrors
        '
        Me.lsbLocalErrors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsbLocalErrors.FormattingEnabled = True
        Me.lsbLocalErrors.HorizontalScrollbar = True
        Me.lsbLocalErrors.Location = New System.Drawing.Point(296, 64)
        Me.lsbLocalErrors.Name = "lsbLocalErrors"
        Me.lsbLocalErrors.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lsbLocalErrors.Size = New System.Drawing.Size(232, 225)
        Me.lsbLocalErrors.TabIndex = 2
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(195, 308)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(148, 23)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnLoadVariables
        '
        Me.btnLoadVariables.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadVariables.Location = New System.Drawing.Point(250, 156)
        Me.btnLoadVariables.Name = "btnLoadVariables"
        Me.btnLoadVariables.Size = New System.Drawing.Size(40, 35)
        Me.btnLoadVariables.TabIndex = 3
        Me.btnLoadVariables.UseVisualStyleBackColor = True
        '
        'tltGlobalErrors
        '
        Me.tltGlobalErrors.IsBalloon = True
        Me.tltGlobalErrors.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltGlobalErrors.ToolTipTitle = "Tip:"
        '
        'frmGlobalErrorsDialog
        '
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(540, 343)
		Me.Controls.Add(Me.pnlGlobalErrorsDialog)
		Me.Name = "frmGlobalErrorsDialog"
		Me.pnlGlobalErrorsDialog.ResumeLayout(false)
		Me.pnlGlobalErrorsDialog.PerformLayout
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub
    Friend WithEvents pnlGlobalErrorsDialog As System.Windows.Forms.Panel
    Friend WithEvents lblExtraInfo As System.Windows.Forms.Label
    Friend WithEvents lsbFromVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lsbLocalErrors As System.Windows.Forms.ListBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnLoadVariables As System.Windows.Forms.Button
    Friend WithEvents tltGlobalErrors As System.Windows.Forms.ToolTip
    Public strLanguage_GlobalErrorsDialog() As String
    Friend WithEvents lblLocalErrors As System.Windows.Forms.Label
End Class
