<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirstTime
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
        Me.wbWelcome = New System.Windows.Forms.WebBrowser()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'wbWelcome
        '
        Me.wbWelcome.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wbWelcome.IsWebBrowserContextMenuEnabled = False
        Me.wbWelcome.Location = New System.Drawing.Point(12, 12)
        Me.wbWelcome.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbWelcome.Name = "wbWelcome"
        Me.wbWelcome.Size = New System.Drawing.Size(576, 340)
        Me.wbWelcome.TabIndex = 1
        Me.wbWelcome.WebBrowserShortcutsEnabled = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnNext.Location = New System.Drawing.Point(498, 362)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(90, 23)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "&Next >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'frmFirstTime
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnNext
        Me.ClientSize = New System.Drawing.Size(600, 397)
        Me.Controls.Add(Me.wbWelcome)
        Me.Controls.Add(Me.btnNext)
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "frmFirstTime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbWelcome As System.Windows.Forms.WebBrowser
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Public strLanguage_FirstTime() As String
End Class
