Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents OKButton As System.Windows.Forms.Button
    Private WithEvents AppTitleLabel As System.Windows.Forms.Label
    Private WithEvents ImagePictureBox As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutBox))
        Me.OKButton = New System.Windows.Forms.Button
        Me.AppTitleLabel = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ImagePictureBox = New System.Windows.Forms.PictureBox
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.uxEmailLink = New System.Windows.Forms.LinkLabel
        Me.uxEmailLabel = New System.Windows.Forms.Label
        Me.uxWebsiteLink = New System.Windows.Forms.LinkLabel
        Me.uxLicenseInfo = New System.Windows.Forms.TextBox
        Me.uxMachineCode = New System.Windows.Forms.TextBox
        Me.uxDatabasePath = New System.Windows.Forms.TextBox
        Me.uxMachineCodeLabel = New System.Windows.Forms.Label
        Me.uxVersion = New System.Windows.Forms.Label
        Me.LabelCompanyName = New System.Windows.Forms.Label
        Me.uxCopyrightInfo = New System.Windows.Forms.Label
        Me.uxDatabasePathLabel = New System.Windows.Forms.Label
        Me.uxLicenseInfoLabel = New System.Windows.Forms.Label
        CType(Me.ImagePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(180, 368)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(76, 23)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "&OK"
        '
        'AppTitleLabel
        '
        Me.AppTitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AppTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.AppTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppTitleLabel.Location = New System.Drawing.Point(127, 6)
        Me.AppTitleLabel.Name = "AppTitleLabel"
        Me.AppTitleLabel.Size = New System.Drawing.Size(294, 17)
        Me.AppTitleLabel.TabIndex = 2
        Me.AppTitleLabel.Text = "Application Title"
        Me.AppTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(425, 2)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'ImagePictureBox
        '
        Me.ImagePictureBox.BackColor = System.Drawing.Color.Transparent
        Me.ImagePictureBox.Image = Global.My.Resources.FenlaBexResource.FenlaBexLogoOval_107x64
        Me.ImagePictureBox.Location = New System.Drawing.Point(6, 5)
        Me.ImagePictureBox.Name = "ImagePictureBox"
        Me.ImagePictureBox.Size = New System.Drawing.Size(107, 64)
        Me.ImagePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImagePictureBox.TabIndex = 9
        Me.ImagePictureBox.TabStop = False
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.Label1)
        Me.ThemedPanel1.Controls.Add(Me.uxEmailLink)
        Me.ThemedPanel1.Controls.Add(Me.uxEmailLabel)
        Me.ThemedPanel1.Controls.Add(Me.uxWebsiteLink)
        Me.ThemedPanel1.Controls.Add(Me.uxLicenseInfo)
        Me.ThemedPanel1.Controls.Add(Me.uxMachineCode)
        Me.ThemedPanel1.Controls.Add(Me.uxDatabasePath)
        Me.ThemedPanel1.Controls.Add(Me.uxMachineCodeLabel)
        Me.ThemedPanel1.Controls.Add(Me.uxVersion)
        Me.ThemedPanel1.Controls.Add(Me.LabelCompanyName)
        Me.ThemedPanel1.Controls.Add(Me.uxCopyrightInfo)
        Me.ThemedPanel1.Controls.Add(Me.uxDatabasePathLabel)
        Me.ThemedPanel1.Controls.Add(Me.uxLicenseInfoLabel)
        Me.ThemedPanel1.Controls.Add(Me.OKButton)
        Me.ThemedPanel1.Controls.Add(Me.GroupBox1)
        Me.ThemedPanel1.Controls.Add(Me.AppTitleLabel)
        Me.ThemedPanel1.Controls.Add(Me.ImagePictureBox)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.Size = New System.Drawing.Size(437, 401)
        Me.ThemedPanel1.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(127, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Website:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxEmailLink
        '
        Me.uxEmailLink.BackColor = System.Drawing.Color.Transparent
        Me.uxEmailLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxEmailLink.Location = New System.Drawing.Point(187, 69)
        Me.uxEmailLink.Name = "uxEmailLink"
        Me.uxEmailLink.Size = New System.Drawing.Size(220, 17)
        Me.uxEmailLink.TabIndex = 27
        Me.uxEmailLink.TabStop = True
        Me.uxEmailLink.Text = "uxEmailLink"
        Me.uxEmailLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.uxEmailLink.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'uxEmailLabel
        '
        Me.uxEmailLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxEmailLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxEmailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxEmailLabel.Location = New System.Drawing.Point(127, 69)
        Me.uxEmailLabel.Name = "uxEmailLabel"
        Me.uxEmailLabel.Size = New System.Drawing.Size(38, 17)
        Me.uxEmailLabel.TabIndex = 29
        Me.uxEmailLabel.Text = "Email:"
        Me.uxEmailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxWebsiteLink
        '
        Me.uxWebsiteLink.BackColor = System.Drawing.Color.Transparent
        Me.uxWebsiteLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxWebsiteLink.Location = New System.Drawing.Point(187, 90)
        Me.uxWebsiteLink.Name = "uxWebsiteLink"
        Me.uxWebsiteLink.Size = New System.Drawing.Size(220, 17)
        Me.uxWebsiteLink.TabIndex = 28
        Me.uxWebsiteLink.TabStop = True
        Me.uxWebsiteLink.Text = "uxWebsiteLink"
        Me.uxWebsiteLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.uxWebsiteLink.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'uxLicenseInfo
        '
        Me.uxLicenseInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.uxLicenseInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uxLicenseInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLicenseInfo.Location = New System.Drawing.Point(12, 140)
        Me.uxLicenseInfo.Multiline = True
        Me.uxLicenseInfo.Name = "uxLicenseInfo"
        Me.uxLicenseInfo.ReadOnly = True
        Me.uxLicenseInfo.Size = New System.Drawing.Size(406, 34)
        Me.uxLicenseInfo.TabIndex = 24
        Me.uxLicenseInfo.TabStop = False
        '
        'uxMachineCode
        '
        Me.uxMachineCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.uxMachineCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uxMachineCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxMachineCode.Location = New System.Drawing.Point(12, 199)
        Me.uxMachineCode.Multiline = True
        Me.uxMachineCode.Name = "uxMachineCode"
        Me.uxMachineCode.ReadOnly = True
        Me.uxMachineCode.Size = New System.Drawing.Size(403, 36)
        Me.uxMachineCode.TabIndex = 23
        Me.uxMachineCode.TabStop = False
        '
        'uxDatabasePath
        '
        Me.uxDatabasePath.BackColor = System.Drawing.Color.WhiteSmoke
        Me.uxDatabasePath.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.uxDatabasePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxDatabasePath.Location = New System.Drawing.Point(12, 264)
        Me.uxDatabasePath.Multiline = True
        Me.uxDatabasePath.Name = "uxDatabasePath"
        Me.uxDatabasePath.ReadOnly = True
        Me.uxDatabasePath.Size = New System.Drawing.Size(403, 52)
        Me.uxDatabasePath.TabIndex = 22
        Me.uxDatabasePath.TabStop = False
        '
        'uxMachineCodeLabel
        '
        Me.uxMachineCodeLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxMachineCodeLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxMachineCodeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.uxMachineCodeLabel.Location = New System.Drawing.Point(12, 180)
        Me.uxMachineCodeLabel.Name = "uxMachineCodeLabel"
        Me.uxMachineCodeLabel.Size = New System.Drawing.Size(162, 19)
        Me.uxMachineCodeLabel.TabIndex = 21
        Me.uxMachineCodeLabel.Text = "Software License Machine Code:"
        Me.uxMachineCodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxVersion
        '
        Me.uxVersion.BackColor = System.Drawing.Color.Transparent
        Me.uxVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxVersion.Location = New System.Drawing.Point(127, 27)
        Me.uxVersion.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.uxVersion.MaximumSize = New System.Drawing.Size(0, 17)
        Me.uxVersion.Name = "uxVersion"
        Me.uxVersion.Size = New System.Drawing.Size(294, 17)
        Me.uxVersion.TabIndex = 19
        Me.uxVersion.Text = "Version"
        Me.uxVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCompanyName
        '
        Me.LabelCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.LabelCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCompanyName.Location = New System.Drawing.Point(127, 48)
        Me.LabelCompanyName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelCompanyName.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelCompanyName.Name = "LabelCompanyName"
        Me.LabelCompanyName.Size = New System.Drawing.Size(294, 17)
        Me.LabelCompanyName.TabIndex = 17
        Me.LabelCompanyName.Text = "Company Name"
        Me.LabelCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxCopyrightInfo
        '
        Me.uxCopyrightInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxCopyrightInfo.BackColor = System.Drawing.Color.Transparent
        Me.uxCopyrightInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.uxCopyrightInfo.Location = New System.Drawing.Point(12, 336)
        Me.uxCopyrightInfo.Name = "uxCopyrightInfo"
        Me.uxCopyrightInfo.Size = New System.Drawing.Size(403, 17)
        Me.uxCopyrightInfo.TabIndex = 16
        Me.uxCopyrightInfo.Text = "Copyright © 2009"
        Me.uxCopyrightInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxDatabasePathLabel
        '
        Me.uxDatabasePathLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxDatabasePathLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxDatabasePathLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.uxDatabasePathLabel.Location = New System.Drawing.Point(12, 244)
        Me.uxDatabasePathLabel.Name = "uxDatabasePathLabel"
        Me.uxDatabasePathLabel.Size = New System.Drawing.Size(153, 20)
        Me.uxDatabasePathLabel.TabIndex = 15
        Me.uxDatabasePathLabel.Text = "Database File Path:"
        Me.uxDatabasePathLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxLicenseInfoLabel
        '
        Me.uxLicenseInfoLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxLicenseInfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxLicenseInfoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.uxLicenseInfoLabel.Location = New System.Drawing.Point(12, 121)
        Me.uxLicenseInfoLabel.Name = "uxLicenseInfoLabel"
        Me.uxLicenseInfoLabel.Size = New System.Drawing.Size(88, 19)
        Me.uxLicenseInfoLabel.TabIndex = 14
        Me.uxLicenseInfoLabel.Text = "Licensed To:"
        Me.uxLicenseInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AboutBox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(437, 401)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About {0}"
        CType(Me.ImagePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedPanel1.ResumeLayout(False)
        Me.ThemedPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Private WithEvents uxDatabasePathLabel As System.Windows.Forms.Label
    Private WithEvents uxLicenseInfoLabel As System.Windows.Forms.Label
    Private WithEvents uxCopyrightInfo As System.Windows.Forms.Label
    Friend WithEvents LabelCompanyName As System.Windows.Forms.Label
    Friend WithEvents uxVersion As System.Windows.Forms.Label
    Private WithEvents uxMachineCodeLabel As System.Windows.Forms.Label
    Friend WithEvents uxDatabasePath As System.Windows.Forms.TextBox
    Friend WithEvents uxMachineCode As System.Windows.Forms.TextBox
    Friend WithEvents uxLicenseInfo As System.Windows.Forms.TextBox
    Friend WithEvents uxEmailLink As System.Windows.Forms.LinkLabel
    Friend WithEvents uxWebsiteLink As System.Windows.Forms.LinkLabel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents uxEmailLabel As System.Windows.Forms.Label

End Class
End Namespace
