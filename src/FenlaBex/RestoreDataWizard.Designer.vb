Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RestoreDataWizard
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RestoreDataWizard))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WizardControl1 = New MicroFour.StrataFrame.UI.Windows.Forms.WizardControl()
        Me.WelcomePage = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxExplanation = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.BackupPage = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.Label9 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBackupButton = New System.Windows.Forms.Button()
        Me.Warning = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.RestorFilePage = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.Folder = New System.Windows.Forms.PictureBox()
        Me.uxRestoreFilePath = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxBrowse = New System.Windows.Forms.Button()
        Me.Label8 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label7 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.FinishPage = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.Finish = New System.Windows.Forms.PictureBox()
        Me.Label6 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label5 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl1.SuspendLayout()
        CType(Me.WelcomePage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WelcomePage.SuspendLayout()
        CType(Me.BackupPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackupPage.SuspendLayout()
        CType(Me.RestorFilePage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RestorFilePage.SuspendLayout()
        CType(Me.Folder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinishPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FinishPage.SuspendLayout()
        CType(Me.Finish, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkRate = 500
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        '
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.WelcomePage)
        Me.WizardControl1.Controls.Add(Me.BackupPage)
        Me.WizardControl1.Controls.Add(Me.RestorFilePage)
        Me.WizardControl1.Controls.Add(Me.FinishPage)
        Me.WizardControl1.DefaultHeaderDetailText = "Configure the Wizard by editing the DefaultHeaderDetailText property or WizardPage" & _
    ".HeaderDetailText property."
        Me.WizardControl1.DefaultHeaderImage = CType(resources.GetObject("WizardControl1.DefaultHeaderImage"), System.Drawing.Image)
        Me.WizardControl1.DefaultHeaderTitle = "Configure the Wizard by editing the DefaultHeaderTitle property or WizardPage.Hea" & _
    "derTitle property."
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.FooterGradientBegin = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.WizardControl1.FooterGradientEnd = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.WizardControl1.HeaderDetailFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WizardControl1.HeaderImageLeft = 5
        Me.WizardControl1.HeaderImageLocation = MicroFour.StrataFrame.UI.Windows.Forms.HeaderImagePosition.TopLeft
        Me.WizardControl1.HeaderTitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.PageCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage() {Me.WelcomePage, Me.BackupPage, Me.RestorFilePage, Me.FinishPage})
        Me.WizardControl1.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.WizardControl1.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.WizardControl1.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.WizardControl1.ShowHelpButton = False
        Me.WizardControl1.ShowPageNumbersInDesigner = True
        Me.WizardControl1.Size = New System.Drawing.Size(634, 448)
        Me.WizardControl1.TabIndex = 0
        '
        'WelcomePage
        '
        Me.WelcomePage.Controls.Add(Me.Label1)
        Me.WelcomePage.Controls.Add(Me.uxExplanation)
        Me.WelcomePage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WelcomePage.DrawWatermarkWithinLeftArea = True
        Me.WelcomePage.GradientBegin = System.Drawing.SystemColors.ControlLightLight
        Me.WelcomePage.GradientEnd = System.Drawing.SystemColors.InactiveCaptionText
        Me.WelcomePage.HeaderDetailText = "You may restore your database by following the steps below.  If for whatever reas" & _
    "on you did not back-up your data, you may cancel this operation by clicking the " & _
    "'X' button at the top right corner of this dialog."
        Me.WelcomePage.Location = New System.Drawing.Point(0, 60)
        Me.WelcomePage.Name = "WelcomePage"
        Me.WelcomePage.PageDescription = "Click Next to continue"
        Me.WelcomePage.PageType = MicroFour.StrataFrame.UI.WizardPageType.Welcome
        Me.WelcomePage.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.WelcomePage.PropertyToLocalize = "PageDescription"
        Me.WelcomePage.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.WelcomePage.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.WelcomePage.Size = New System.Drawing.Size(634, 343)
        Me.WelcomePage.TabIndex = 0
        Me.WelcomePage.WatermarkAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.WelcomePage.WatermarkImage = CType(resources.GetObject("WelcomePage.WatermarkImage"), System.Drawing.Image)
        Me.WelcomePage.WatermarkImageOffset = 40
        Me.WelcomePage.WatermarkOpacityPercent = 100
        Me.WelcomePage.WelcomePageImage = CType(resources.GetObject("WelcomePage.WelcomePageImage"), System.Drawing.Image)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(191, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Label1.Size = New System.Drawing.Size(402, 41)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Click Next to continue"
        '
        'uxExplanation
        '
        Me.uxExplanation.BackColor = System.Drawing.Color.Transparent
        Me.uxExplanation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxExplanation.IgnoreManageReadOnlyState = True
        Me.uxExplanation.Location = New System.Drawing.Point(191, 29)
        Me.uxExplanation.Name = "uxExplanation"
        Me.uxExplanation.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.uxExplanation.Size = New System.Drawing.Size(392, 38)
        Me.uxExplanation.TabIndex = 1
        Me.uxExplanation.Text = "You may restore your database by following the steps below.  If for whatever reas" & _
    "on you did not back-up your data, you may cancel this operation by clicking the " & _
    "'X' button at the top right corner of this dialog."
        '
        'BackupPage
        '
        Me.BackupPage.Controls.Add(Me.Label9)
        Me.BackupPage.Controls.Add(Me.uxBackupButton)
        Me.BackupPage.Controls.Add(Me.Warning)
        Me.BackupPage.Controls.Add(Me.Label4)
        Me.BackupPage.Controls.Add(Me.Label2)
        Me.BackupPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackupPage.GradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.BackupPage.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackupPage.HeaderDetailText = "Please backup your data before you restore.  Please note that the data for your k" & _
    "eyfobs and audit history will not be restored."
        Me.BackupPage.Location = New System.Drawing.Point(0, 60)
        Me.BackupPage.Name = "BackupPage"
        Me.BackupPage.PageDescription = "Click Next to continue"
        Me.BackupPage.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.BackupPage.PropertyToLocalize = "PageDescription"
        Me.BackupPage.SeparatorGradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.BackupPage.SeparatorGradientEnd = System.Drawing.SystemColors.MenuHighlight
        Me.BackupPage.Size = New System.Drawing.Size(634, 343)
        Me.BackupPage.TabIndex = 0
        Me.BackupPage.WelcomePageImage = CType(resources.GetObject("BackupPage.WelcomePageImage"), System.Drawing.Image)
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.IgnoreManageReadOnlyState = True
        Me.Label9.Location = New System.Drawing.Point(103, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Label9.Size = New System.Drawing.Size(94, 36)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "WARNING!"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxBackupButton
        '
        Me.uxBackupButton.Location = New System.Drawing.Point(161, 236)
        Me.uxBackupButton.Name = "uxBackupButton"
        Me.uxBackupButton.Size = New System.Drawing.Size(309, 32)
        Me.uxBackupButton.TabIndex = 7
        Me.uxBackupButton.Text = "BACKUP DATA"
        Me.uxBackupButton.UseVisualStyleBackColor = True
        '
        'Warning
        '
        Me.Warning.BackColor = System.Drawing.Color.Transparent
        Me.Warning.IgnoreManageReadOnlyState = True
        Me.Warning.Image = Global.Licensing.StatusImages.sign_warning
        Me.Warning.Location = New System.Drawing.Point(21, 32)
        Me.Warning.Name = "Warning"
        Me.Warning.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Warning.Size = New System.Drawing.Size(67, 65)
        Me.Warning.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.IgnoreManageReadOnlyState = True
        Me.Label4.Location = New System.Drawing.Point(103, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Label4.Size = New System.Drawing.Size(436, 36)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Restoring will permanently delete all of the data, other than audit history, in y" & _
    "our current FenlaBexFacility."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(103, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Label2.Size = New System.Drawing.Size(436, 85)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'RestorFilePage
        '
        Me.RestorFilePage.Controls.Add(Me.Folder)
        Me.RestorFilePage.Controls.Add(Me.uxRestoreFilePath)
        Me.RestorFilePage.Controls.Add(Me.uxBrowse)
        Me.RestorFilePage.Controls.Add(Me.Label8)
        Me.RestorFilePage.Controls.Add(Me.Label7)
        Me.RestorFilePage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RestorFilePage.GradientBegin = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RestorFilePage.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RestorFilePage.HeaderDetailText = "Please choose a backup file to use for the restore"
        Me.RestorFilePage.Location = New System.Drawing.Point(0, 60)
        Me.RestorFilePage.Name = "RestorFilePage"
        Me.RestorFilePage.PageDescription = "Click Next to continue"
        Me.RestorFilePage.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.RestorFilePage.PropertyToLocalize = "PageDescription"
        Me.RestorFilePage.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.RestorFilePage.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.RestorFilePage.Size = New System.Drawing.Size(634, 343)
        Me.RestorFilePage.TabIndex = 0
        Me.RestorFilePage.WelcomePageImage = CType(resources.GetObject("RestorFilePage.WelcomePageImage"), System.Drawing.Image)
        '
        'Folder
        '
        Me.Folder.BackColor = System.Drawing.Color.Transparent
        Me.Folder.Image = Global.Licensing.StatusImages.folder
        Me.Folder.Location = New System.Drawing.Point(21, 32)
        Me.Folder.Name = "Folder"
        Me.Folder.Size = New System.Drawing.Size(67, 65)
        Me.Folder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Folder.TabIndex = 10
        Me.Folder.TabStop = False
        '
        'uxRestoreFilePath
        '
        Me.uxRestoreFilePath.BindingEditable = True
        Me.uxRestoreFilePath.BusinessObjectEvaluated = True
        Me.uxRestoreFilePath.Location = New System.Drawing.Point(155, 170)
        Me.uxRestoreFilePath.Name = "uxRestoreFilePath"
        Me.uxRestoreFilePath.Size = New System.Drawing.Size(308, 20)
        Me.uxRestoreFilePath.TabIndex = 9
        '
        'uxBrowse
        '
        Me.uxBrowse.Location = New System.Drawing.Point(483, 166)
        Me.uxBrowse.Name = "uxBrowse"
        Me.uxBrowse.Size = New System.Drawing.Size(91, 27)
        Me.uxBrowse.TabIndex = 8
        Me.uxBrowse.Text = "Browse..."
        Me.uxBrowse.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.IgnoreManageReadOnlyState = True
        Me.Label8.Location = New System.Drawing.Point(62, 166)
        Me.Label8.Name = "Label8"
        Me.Label8.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Label8.Size = New System.Drawing.Size(87, 21)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "File Name:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.IgnoreManageReadOnlyState = True
        Me.Label7.Location = New System.Drawing.Point(131, 115)
        Me.Label7.Name = "Label7"
        Me.Label7.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Label7.Size = New System.Drawing.Size(392, 24)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Select the backup file that you would like to restore from."
        '
        'FinishPage
        '
        Me.FinishPage.Controls.Add(Me.Finish)
        Me.FinishPage.Controls.Add(Me.Label6)
        Me.FinishPage.Controls.Add(Me.Label5)
        Me.FinishPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FinishPage.GradientBegin = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FinishPage.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FinishPage.HeaderDetailText = "The restore file has been selected"
        Me.FinishPage.Location = New System.Drawing.Point(0, 60)
        Me.FinishPage.Name = "FinishPage"
        Me.FinishPage.NavigationType = MicroFour.StrataFrame.UI.WizardPageNavigationType.Finish
        Me.FinishPage.PageDescription = "Click Finish to continue"
        Me.FinishPage.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.FinishPage.PropertyToLocalize = "PageDescription"
        Me.FinishPage.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.FinishPage.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.FinishPage.Size = New System.Drawing.Size(634, 343)
        Me.FinishPage.TabIndex = 0
        Me.FinishPage.WelcomePageImage = CType(resources.GetObject("FinishPage.WelcomePageImage"), System.Drawing.Image)
        '
        'Finish
        '
        Me.Finish.BackColor = System.Drawing.Color.Transparent
        Me.Finish.Image = Global.Licensing.StatusImages.ok
        Me.Finish.Location = New System.Drawing.Point(21, 32)
        Me.Finish.Name = "Finish"
        Me.Finish.Size = New System.Drawing.Size(67, 65)
        Me.Finish.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Finish.TabIndex = 4
        Me.Finish.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.IgnoreManageReadOnlyState = True
        Me.Label6.Location = New System.Drawing.Point(163, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Label6.Size = New System.Drawing.Size(311, 21)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Click Finish to replace the existing data."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.IgnoreManageReadOnlyState = True
        Me.Label5.Location = New System.Drawing.Point(163, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.ParentContainer = CType(Me, MicroFour.StrataFrame.UI.Windows.Forms.IContainerControl)
        Me.Label5.Size = New System.Drawing.Size(300, 21)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "To cancel, click the 'X' at the top-right corner of this screen."
        '
        'RestoreDataWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 448)
        Me.Controls.Add(Me.WizardControl1)
        Me.ErrorProviderIconPadding = -7
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RestoreDataWizard"
        Me.Text = "Select Backup File"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl1.ResumeLayout(False)
        CType(Me.WelcomePage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WelcomePage.ResumeLayout(False)
        CType(Me.BackupPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackupPage.ResumeLayout(False)
        CType(Me.RestorFilePage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RestorFilePage.ResumeLayout(False)
        Me.RestorFilePage.PerformLayout()
        CType(Me.Folder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinishPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FinishPage.ResumeLayout(False)
        CType(Me.Finish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardControl1 As MicroFour.StrataFrame.UI.Windows.Forms.WizardControl
    Friend WithEvents WelcomePage As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents uxExplanation As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents BackupPage As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents FinishPage As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label6 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label5 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Warning As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents RestorFilePage As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents Label8 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label7 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBackupButton As System.Windows.Forms.Button
    Friend WithEvents Label9 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxRestoreFilePath As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxBrowse As System.Windows.Forms.Button
    Friend WithEvents Finish As System.Windows.Forms.PictureBox
    Friend WithEvents Folder As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
End Namespace
