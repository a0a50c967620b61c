<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkinCreator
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
        Me.gbSkins = New System.Windows.Forms.GroupBox()
        Me.lstSkins = New System.Windows.Forms.ListBox()
        Me.gbItems = New System.Windows.Forms.GroupBox()
        Me.lblSelForm = New System.Windows.Forms.Label()
        Me.cbForms = New System.Windows.Forms.ComboBox()
        Me.lblSelControl = New System.Windows.Forms.Label()
        Me.cbControls = New System.Windows.Forms.ComboBox()
        Me.gbActions = New System.Windows.Forms.GroupBox()
        Me.lblForeColour = New System.Windows.Forms.Label()
        Me.btnForeColour = New System.Windows.Forms.Button()
        Me.lblBackColour = New System.Windows.Forms.Label()
        Me.btnBackColour = New System.Windows.Forms.Button()
        Me.lblImage = New System.Windows.Forms.Label()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.lblBigImage = New System.Windows.Forms.Label()
        Me.btnBigImage = New System.Windows.Forms.Button()
        Me.lblCtrlImage = New System.Windows.Forms.Label()
        Me.btnCtrlImage = New System.Windows.Forms.Button()
        Me.lblSplashScreenImage = New System.Windows.Forms.Label()
        Me.btnSplashScreenImage = New System.Windows.Forms.Button()
        Me.gbCommands = New System.Windows.Forms.GroupBox()
        Me.btnNewSkin = New System.Windows.Forms.Button()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.btnDelSkin = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cdColour = New System.Windows.Forms.ColorDialog()
        Me.ofdImage = New System.Windows.Forms.OpenFileDialog()
        Me.gbSkins.SuspendLayout()
        Me.gbItems.SuspendLayout()
        Me.gbActions.SuspendLayout()
        Me.gbCommands.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSkins
        '
        Me.gbSkins.Controls.Add(Me.lstSkins)
        Me.gbSkins.Location = New System.Drawing.Point(12, 12)
        Me.gbSkins.Size = New System.Drawing.Size(200, 296)
        Me.gbSkins.Name = "gbSkins"
        Me.gbSkins.Padding = New System.Windows.Forms.Padding(6)
        Me.gbSkins.TabIndex = 0
        Me.gbSkins.TabStop = False
        Me.gbSkins.Text = "Skins"
        '
        'lstSkins
        '
        Me.lstSkins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSkins.IntegralHeight = False
        Me.lstSkins.Name = "lstSkins"
        Me.lstSkins.Sorted = True
        Me.lstSkins.TabIndex = 0
        '
        'gbItems
        '
        Me.gbItems.Controls.Add(Me.lblSelForm)
        Me.gbItems.Controls.Add(Me.cbForms)
        Me.gbItems.Controls.Add(Me.lblSelControl)
        Me.gbItems.Controls.Add(Me.cbControls)
        Me.gbItems.Location = New System.Drawing.Point(224, 12)
        Me.gbItems.Size = New System.Drawing.Size(324, 80)
        Me.gbItems.Name = "gbItems"
        Me.gbItems.TabIndex = 1
        Me.gbItems.TabStop = False
        Me.gbItems.Text = "Items"
        '
        'lblSelForm
        '
        Me.lblSelForm.AutoSize = True
        Me.lblSelForm.Location = New System.Drawing.Point(10, 23)
        Me.lblSelForm.Name = "lblSelForm"
        Me.lblSelForm.TabIndex = 0
        Me.lblSelForm.Text = "Form:"
        '
        'cbForms
        '
        Me.cbForms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbForms.Location = New System.Drawing.Point(130, 20)
        Me.cbForms.Name = "cbForms"
        Me.cbForms.Size = New System.Drawing.Size(180, 21)
        Me.cbForms.TabIndex = 1
        '
        'lblSelControl
        '
        Me.lblSelControl.AutoSize = True
        Me.lblSelControl.Location = New System.Drawing.Point(10, 50)
        Me.lblSelControl.Name = "lblSelControl"
        Me.lblSelControl.TabIndex = 2
        Me.lblSelControl.Text = "Control:"
        '
        'cbControls
        '
        Me.cbControls.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbControls.Location = New System.Drawing.Point(130, 47)
        Me.cbControls.Name = "cbControls"
        Me.cbControls.Size = New System.Drawing.Size(180, 21)
        Me.cbControls.TabIndex = 3
        '
        'gbActions
        '
        Me.gbActions.Controls.Add(Me.lblForeColour)
        Me.gbActions.Controls.Add(Me.btnForeColour)
        Me.gbActions.Controls.Add(Me.lblBackColour)
        Me.gbActions.Controls.Add(Me.btnBackColour)
        Me.gbActions.Controls.Add(Me.lblImage)
        Me.gbActions.Controls.Add(Me.btnImage)
        Me.gbActions.Controls.Add(Me.lblBigImage)
        Me.gbActions.Controls.Add(Me.btnBigImage)
        Me.gbActions.Controls.Add(Me.lblCtrlImage)
        Me.gbActions.Controls.Add(Me.btnCtrlImage)
        Me.gbActions.Controls.Add(Me.lblSplashScreenImage)
        Me.gbActions.Controls.Add(Me.btnSplashScreenImage)
        Me.gbActions.Location = New System.Drawing.Point(224, 98)
        Me.gbActions.Size = New System.Drawing.Size(324, 210)
        Me.gbActions.Name = "gbActions"
        Me.gbActions.TabIndex = 2
        Me.gbActions.TabStop = False
        Me.gbActions.Text = "Actions"
        '
        'lblForeColour
        '
        Me.lblForeColour.AutoSize = True
        Me.lblForeColour.Location = New System.Drawing.Point(10, 27)
        Me.lblForeColour.Name = "lblForeColour"
        Me.lblForeColour.TabIndex = 0
        Me.lblForeColour.Text = "Fore colour:"
        '
        'btnForeColour
        '
        Me.btnForeColour.Location = New System.Drawing.Point(160, 22)
        Me.btnForeColour.Name = "btnForeColour"
        Me.btnForeColour.Size = New System.Drawing.Size(150, 25)
        Me.btnForeColour.TabIndex = 1
        Me.btnForeColour.Tag = "ForeColour"
        Me.btnForeColour.UseVisualStyleBackColor = True
        '
        'lblBackColour
        '
        Me.lblBackColour.AutoSize = True
        Me.lblBackColour.Location = New System.Drawing.Point(10, 58)
        Me.lblBackColour.Name = "lblBackColour"
        Me.lblBackColour.TabIndex = 2
        Me.lblBackColour.Text = "Back colour:"
        '
        'btnBackColour
        '
        Me.btnBackColour.Location = New System.Drawing.Point(160, 53)
        Me.btnBackColour.Name = "btnBackColour"
        Me.btnBackColour.Size = New System.Drawing.Size(150, 25)
        Me.btnBackColour.TabIndex = 3
        Me.btnBackColour.Tag = "BackColour"
        Me.btnBackColour.UseVisualStyleBackColor = True
        '
        'lblImage
        '
        Me.lblImage.AutoSize = True
        Me.lblImage.Location = New System.Drawing.Point(10, 89)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.TabIndex = 4
        Me.lblImage.Text = "Image:"
        '
        'btnImage
        '
        Me.btnImage.Location = New System.Drawing.Point(160, 84)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(150, 25)
        Me.btnImage.TabIndex = 5
        Me.btnImage.Tag = "Image"
        Me.btnImage.UseVisualStyleBackColor = True
        '
        'lblBigImage
        '
        Me.lblBigImage.AutoSize = True
        Me.lblBigImage.Location = New System.Drawing.Point(10, 120)
        Me.lblBigImage.Name = "lblBigImage"
        Me.lblBigImage.TabIndex = 6
        Me.lblBigImage.Text = "Big image:"
        '
        'btnBigImage
        '
        Me.btnBigImage.Location = New System.Drawing.Point(160, 115)
        Me.btnBigImage.Name = "btnBigImage"
        Me.btnBigImage.Size = New System.Drawing.Size(150, 25)
        Me.btnBigImage.TabIndex = 7
        Me.btnBigImage.Tag = "BigImage"
        Me.btnBigImage.UseVisualStyleBackColor = True
        '
        'lblCtrlImage
        '
        Me.lblCtrlImage.AutoSize = True
        Me.lblCtrlImage.Location = New System.Drawing.Point(10, 151)
        Me.lblCtrlImage.Name = "lblCtrlImage"
        Me.lblCtrlImage.TabIndex = 8
        Me.lblCtrlImage.Text = "Control image:"
        '
        'btnCtrlImage
        '
        Me.btnCtrlImage.Location = New System.Drawing.Point(160, 146)
        Me.btnCtrlImage.Name = "btnCtrlImage"
        Me.btnCtrlImage.Size = New System.Drawing.Size(150, 25)
        Me.btnCtrlImage.TabIndex = 9
        Me.btnCtrlImage.Tag = "CtrlImage"
        Me.btnCtrlImage.UseVisualStyleBackColor = True
        '
        'lblSplashScreenImage
        '
        Me.lblSplashScreenImage.AutoSize = True
        Me.lblSplashScreenImage.Location = New System.Drawing.Point(10, 182)
        Me.lblSplashScreenImage.Name = "lblSplashScreenImage"
        Me.lblSplashScreenImage.TabIndex = 10
        Me.lblSplashScreenImage.Text = "Splash screen image:"
        '
        'btnSplashScreenImage
        '
        Me.btnSplashScreenImage.Location = New System.Drawing.Point(160, 177)
        Me.btnSplashScreenImage.Name = "btnSplashScreenImage"
        Me.btnSplashScreenImage.Size = New System.Drawing.Size(150, 25)
        Me.btnSplashScreenImage.TabIndex = 11
        Me.btnSplashScreenImage.Tag = "SplashScreenImage"
        Me.btnSplashScreenImage.UseVisualStyleBackColor = True
        '
        'gbCommands
        '
        Me.gbCommands.Controls.Add(Me.btnNewSkin)
        Me.gbCommands.Controls.Add(Me.btnRename)
        Me.gbCommands.Controls.Add(Me.btnDelSkin)
        Me.gbCommands.Controls.Add(Me.btnApply)
        Me.gbCommands.Controls.Add(Me.btnClose)
        Me.gbCommands.Location = New System.Drawing.Point(12, 314)
        Me.gbCommands.Size = New System.Drawing.Size(536, 56)
        Me.gbCommands.Name = "gbCommands"
        Me.gbCommands.TabIndex = 3
        Me.gbCommands.TabStop = False
        Me.gbCommands.Text = "Commands"
        '
        'btnNewSkin
        '
        Me.btnNewSkin.Location = New System.Drawing.Point(10, 20)
        Me.btnNewSkin.Name = "btnNewSkin"
        Me.btnNewSkin.Size = New System.Drawing.Size(96, 25)
        Me.btnNewSkin.TabIndex = 0
        Me.btnNewSkin.Text = "&New"
        Me.btnNewSkin.UseVisualStyleBackColor = True
        '
        'btnRename
        '
        Me.btnRename.Location = New System.Drawing.Point(115, 20)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(96, 25)
        Me.btnRename.TabIndex = 1
        Me.btnRename.Text = "&Rename"
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'btnDelSkin
        '
        Me.btnDelSkin.Location = New System.Drawing.Point(220, 20)
        Me.btnDelSkin.Name = "btnDelSkin"
        Me.btnDelSkin.Size = New System.Drawing.Size(96, 25)
        Me.btnDelSkin.TabIndex = 2
        Me.btnDelSkin.Text = "&Delete"
        Me.btnDelSkin.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(325, 20)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(96, 25)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "&Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(430, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 25)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cdColour
        '
        Me.cdColour.FullOpen = True
        '
        'ofdImage
        '
        Me.ofdImage.Filter = "Images|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico|All Files|*.*"
        '
        'frmSkinCreator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(560, 382)
        Me.Controls.Add(Me.gbSkins)
        Me.Controls.Add(Me.gbItems)
        Me.Controls.Add(Me.gbActions)
        Me.Controls.Add(Me.gbCommands)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSkinCreator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Skin creator"
        Me.gbSkins.ResumeLayout(False)
        Me.gbItems.ResumeLayout(False)
        Me.gbItems.PerformLayout()
        Me.gbActions.ResumeLayout(False)
        Me.gbActions.PerformLayout()
        Me.gbCommands.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbSkins As System.Windows.Forms.GroupBox
    Friend WithEvents lstSkins As System.Windows.Forms.ListBox
    Friend WithEvents gbItems As System.Windows.Forms.GroupBox
    Friend WithEvents lblSelForm As System.Windows.Forms.Label
    Friend WithEvents cbForms As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelControl As System.Windows.Forms.Label
    Friend WithEvents cbControls As System.Windows.Forms.ComboBox
    Friend WithEvents gbActions As System.Windows.Forms.GroupBox
    Friend WithEvents lblForeColour As System.Windows.Forms.Label
    Friend WithEvents btnForeColour As System.Windows.Forms.Button
    Friend WithEvents lblBackColour As System.Windows.Forms.Label
    Friend WithEvents btnBackColour As System.Windows.Forms.Button
    Friend WithEvents lblImage As System.Windows.Forms.Label
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents lblBigImage As System.Windows.Forms.Label
    Friend WithEvents btnBigImage As System.Windows.Forms.Button
    Friend WithEvents lblCtrlImage As System.Windows.Forms.Label
    Friend WithEvents btnCtrlImage As System.Windows.Forms.Button
    Friend WithEvents lblSplashScreenImage As System.Windows.Forms.Label
    Friend WithEvents btnSplashScreenImage As System.Windows.Forms.Button
    Friend WithEvents gbCommands As System.Windows.Forms.GroupBox
    Friend WithEvents btnNewSkin As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents btnDelSkin As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cdColour As System.Windows.Forms.ColorDialog
    Friend WithEvents ofdImage As System.Windows.Forms.OpenFileDialog
    Public strLanguage_SkinCreator() As String
End Class
