<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Me.lblAssemblyName = New System.Windows.Forms.Label()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblDirectoryPath = New System.Windows.Forms.Label()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblWorkingSet = New System.Windows.Forms.Label()
        Me.lblHash = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblLicense = New System.Windows.Forms.Label()
        Me.lblTrademark = New System.Windows.Forms.Label()
        Me.txtCredits = New System.Windows.Forms.TextBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAssemblyName
        '
        Me.lblAssemblyName.AutoEllipsis = True
        Me.lblAssemblyName.Location = New System.Drawing.Point(12, 12)
        Me.lblAssemblyName.Name = "lblAssemblyName"
        Me.lblAssemblyName.Size = New System.Drawing.Size(456, 17)
        Me.lblAssemblyName.TabIndex = 2
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoEllipsis = True
        Me.lblCompanyName.Location = New System.Drawing.Point(12, 32)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(456, 17)
        Me.lblCompanyName.TabIndex = 3
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoEllipsis = True
        Me.lblCopyright.Location = New System.Drawing.Point(12, 52)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(456, 17)
        Me.lblCopyright.TabIndex = 4
        '
        'lblDirectoryPath
        '
        Me.lblDirectoryPath.AutoEllipsis = True
        Me.lblDirectoryPath.Location = New System.Drawing.Point(12, 72)
        Me.lblDirectoryPath.Name = "lblDirectoryPath"
        Me.lblDirectoryPath.Size = New System.Drawing.Size(456, 17)
        Me.lblDirectoryPath.TabIndex = 5
        '
        'lblProductName
        '
        Me.lblProductName.AutoEllipsis = True
        Me.lblProductName.Location = New System.Drawing.Point(12, 92)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(456, 17)
        Me.lblProductName.TabIndex = 6
        '
        'lblTitle
        '
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.Location = New System.Drawing.Point(12, 112)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(456, 17)
        Me.lblTitle.TabIndex = 7
        '
        'lblVersion
        '
        Me.lblVersion.AutoEllipsis = True
        Me.lblVersion.Location = New System.Drawing.Point(12, 132)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(456, 17)
        Me.lblVersion.TabIndex = 8
        '
        'lblWorkingSet
        '
        Me.lblWorkingSet.AutoEllipsis = True
        Me.lblWorkingSet.Location = New System.Drawing.Point(12, 152)
        Me.lblWorkingSet.Name = "lblWorkingSet"
        Me.lblWorkingSet.Size = New System.Drawing.Size(456, 17)
        Me.lblWorkingSet.TabIndex = 9
        '
        'lblHash
        '
        Me.lblHash.AutoEllipsis = True
        Me.lblHash.Location = New System.Drawing.Point(12, 172)
        Me.lblHash.Name = "lblHash"
        Me.lblHash.Size = New System.Drawing.Size(456, 17)
        Me.lblHash.TabIndex = 10
        '
        'lblUser
        '
        Me.lblUser.AutoEllipsis = True
        Me.lblUser.Location = New System.Drawing.Point(12, 192)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(456, 17)
        Me.lblUser.TabIndex = 11
        '
        'lblLicense
        '
        Me.lblLicense.AutoEllipsis = True
        Me.lblLicense.Location = New System.Drawing.Point(12, 212)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(456, 17)
        Me.lblLicense.TabIndex = 12
        '
        'lblTrademark
        '
        Me.lblTrademark.AutoEllipsis = True
        Me.lblTrademark.Location = New System.Drawing.Point(12, 232)
        Me.lblTrademark.Name = "lblTrademark"
        Me.lblTrademark.Size = New System.Drawing.Size(456, 17)
        Me.lblTrademark.TabIndex = 13
        '
        'txtCredits
        '
        Me.txtCredits.Location = New System.Drawing.Point(12, 256)
        Me.txtCredits.Multiline = True
        Me.txtCredits.Name = "txtCredits"
        Me.txtCredits.ReadOnly = True
        Me.txtCredits.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCredits.Size = New System.Drawing.Size(456, 150)
        Me.txtCredits.TabIndex = 1
        '
        'cmdExit
        '
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Location = New System.Drawing.Point(378, 416)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(90, 23)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'frmAbout
        '
        Me.AcceptButton = Me.cmdExit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(480, 451)
        Me.Controls.Add(Me.lblAssemblyName)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblDirectoryPath)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblWorkingSet)
        Me.Controls.Add(Me.lblHash)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.lblLicense)
        Me.Controls.Add(Me.lblTrademark)
        Me.Controls.Add(Me.txtCredits)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAssemblyName As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblDirectoryPath As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblWorkingSet As System.Windows.Forms.Label
    Friend WithEvents lblHash As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents lblTrademark As System.Windows.Forms.Label
    Friend WithEvents txtCredits As System.Windows.Forms.TextBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Public strLanguage_About() As String
End Class
