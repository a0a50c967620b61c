<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOldRegister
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOldRegister))
        Me.txtRegCode = New System.Windows.Forms.TextBox()
        Me.lblRegCode = New System.Windows.Forms.Label()
        Me.lblAccName = New System.Windows.Forms.Label()
        Me.txtAccName = New System.Windows.Forms.TextBox()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.txtLicenceFile = New System.Windows.Forms.TextBox()
        Me.txtLanguage = New System.Windows.Forms.TextBox()
        Me.txtReCheck = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtRegCode
        '
        Me.txtRegCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRegCode.Location = New System.Drawing.Point(15, 77)
        Me.txtRegCode.Name = "txtRegCode"
        Me.txtRegCode.Size = New System.Drawing.Size(198, 20)
        Me.txtRegCode.TabIndex = 1
        '
        'lblRegCode
        '
        Me.lblRegCode.AutoSize = True
        Me.lblRegCode.Location = New System.Drawing.Point(12, 61)
        Me.lblRegCode.Name = "lblRegCode"
        Me.lblRegCode.Size = New System.Drawing.Size(94, 13)
        Me.lblRegCode.TabIndex = 4
        Me.lblRegCode.Text = "Registration Code:"
        '
        'lblAccName
        '
        Me.lblAccName.AutoSize = True
        Me.lblAccName.Location = New System.Drawing.Point(12, 9)
        Me.lblAccName.Name = "lblAccName"
        Me.lblAccName.Size = New System.Drawing.Size(81, 13)
        Me.lblAccName.TabIndex = 5
        Me.lblAccName.Text = "Account Name:"
        '
        'txtAccName
        '
        Me.txtAccName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccName.Location = New System.Drawing.Point(15, 25)
        Me.txtAccName.Name = "txtAccName"
        Me.txtAccName.Size = New System.Drawing.Size(198, 20)
        Me.txtAccName.TabIndex = 0
        '
        'btnRegister
        '
        Me.btnRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegister.Location = New System.Drawing.Point(135, 115)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(78, 23)
        Me.btnRegister.TabIndex = 6
        Me.btnRegister.Text = "&Register"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'txtLicenceFile
        '
        Me.txtLicenceFile.Location = New System.Drawing.Point(0, 0)
        Me.txtLicenceFile.Multiline = True
        Me.txtLicenceFile.Name = "txtLicenceFile"
        Me.txtLicenceFile.Size = New System.Drawing.Size(45, 45)
        Me.txtLicenceFile.TabIndex = 8
        Me.txtLicenceFile.Visible = False
        '
        'txtLanguage
        '
        Me.txtLanguage.Location = New System.Drawing.Point(112, 51)
        Me.txtLanguage.Multiline = True
        Me.txtLanguage.Name = "txtLanguage"
        Me.txtLanguage.Size = New System.Drawing.Size(100, 20)
        Me.txtLanguage.TabIndex = 9
        Me.txtLanguage.Visible = False
        '
        'txtReCheck
        '
        Me.txtReCheck.Location = New System.Drawing.Point(143, 0)
        Me.txtReCheck.Multiline = True
        Me.txtReCheck.Name = "txtReCheck"
        Me.txtReCheck.Size = New System.Drawing.Size(45, 45)
        Me.txtReCheck.TabIndex = 10
        Me.txtReCheck.Text = resources.GetString("txtReCheck.Text")
        Me.txtReCheck.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(15, 115)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOldRegister
        '
        Me.AcceptButton = Me.btnRegister
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(236, 157)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtReCheck)
        Me.Controls.Add(Me.txtLanguage)
        Me.Controls.Add(Me.txtLicenceFile)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.txtAccName)
        Me.Controls.Add(Me.lblAccName)
        Me.Controls.Add(Me.lblRegCode)
        Me.Controls.Add(Me.txtRegCode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOldRegister"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtRegCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRegCode As System.Windows.Forms.Label
    Friend WithEvents lblAccName As System.Windows.Forms.Label
    Friend WithEvents txtAccName As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents txtLicenceFile As System.Windows.Forms.TextBox
    Friend WithEvents txtLanguage As System.Windows.Forms.TextBox
    Friend WithEvents txtReCheck As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
