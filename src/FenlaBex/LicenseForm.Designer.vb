Namespace FenlaBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseForm))
        Me.uxCancelButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.uxOkButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.uxMachineCode = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.lblMachineId = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.uxLicenceServiceUrl = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.uxTestService = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.uxGetDeactivateCodeButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.uxDeactivationCode = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.uxDeactivateButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.uxIsEvaluation = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
        Me.uxHasMachineCode = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
        Me.uxMaxActivations = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.lblMaxActivations = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxLicenseCode = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxValidationKey = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.TabOrderController1 = New MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxEvalDialogTest = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.ThemedPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxCancelButton
        '
        Me.uxCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxCancelButton.Location = New System.Drawing.Point(321, 346)
        Me.uxCancelButton.Name = "uxCancelButton"
        Me.uxCancelButton.ParentContainer = Me
        Me.uxCancelButton.Size = New System.Drawing.Size(75, 23)
        Me.uxCancelButton.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.uxCancelButton, 0)
        Me.uxCancelButton.Text = "Cancel"
        '
        'uxOkButton
        '
        Me.uxOkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.uxOkButton.Location = New System.Drawing.Point(225, 346)
        Me.uxOkButton.Name = "uxOkButton"
        Me.uxOkButton.ParentContainer = Me
        Me.uxOkButton.Size = New System.Drawing.Size(75, 23)
        Me.uxOkButton.TabIndex = 10
        Me.TabOrderController1.SetTabOrder(Me.uxOkButton, 9)
        Me.uxOkButton.Text = "OK"
        '
        'uxMachineCode
        '
        Me.uxMachineCode.AutoAdjustMaxLength = True
        Me.uxMachineCode.BindingEditable = True
        Me.uxMachineCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxMachineCode.BusinessObjectEvaluated = True
        Me.uxMachineCode.Location = New System.Drawing.Point(106, 6)
        Me.uxMachineCode.MaxLength = 100
        Me.uxMachineCode.Name = "uxMachineCode"
        Me.uxMachineCode.ReadOnly = True
        Me.uxMachineCode.Size = New System.Drawing.Size(185, 20)
        Me.uxMachineCode.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.uxMachineCode, 1)
        '
        'lblMachineId
        '
        Me.lblMachineId.AutoSize = True
        Me.lblMachineId.BackColor = System.Drawing.Color.Transparent
        Me.lblMachineId.IgnoreManageReadOnlyState = True
        Me.lblMachineId.Location = New System.Drawing.Point(16, 10)
        Me.lblMachineId.Name = "lblMachineId"
        Me.lblMachineId.ParentContainer = Me
        Me.lblMachineId.Size = New System.Drawing.Size(62, 13)
        Me.lblMachineId.TabIndex = 9
        Me.TabOrderController1.SetTabOrder(Me.lblMachineId, -1)
        Me.lblMachineId.Text = "Machine ID:"
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.uxEvalDialogTest)
        Me.ThemedPanel1.Controls.Add(Me.Label3)
        Me.ThemedPanel1.Controls.Add(Me.uxLicenceServiceUrl)
        Me.ThemedPanel1.Controls.Add(Me.uxTestService)
        Me.ThemedPanel1.Controls.Add(Me.uxGetDeactivateCodeButton)
        Me.ThemedPanel1.Controls.Add(Me.uxDeactivationCode)
        Me.ThemedPanel1.Controls.Add(Me.uxDeactivateButton)
        Me.ThemedPanel1.Controls.Add(Me.uxIsEvaluation)
        Me.ThemedPanel1.Controls.Add(Me.uxHasMachineCode)
        Me.ThemedPanel1.Controls.Add(Me.uxMaxActivations)
        Me.ThemedPanel1.Controls.Add(Me.lblMaxActivations)
        Me.ThemedPanel1.Controls.Add(Me.uxLicenseCode)
        Me.ThemedPanel1.Controls.Add(Me.Label2)
        Me.ThemedPanel1.Controls.Add(Me.uxValidationKey)
        Me.ThemedPanel1.Controls.Add(Me.Label1)
        Me.ThemedPanel1.Controls.Add(Me.uxMachineCode)
        Me.ThemedPanel1.Controls.Add(Me.uxOkButton)
        Me.ThemedPanel1.Controls.Add(Me.uxCancelButton)
        Me.ThemedPanel1.Controls.Add(Me.lblMachineId)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 60)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.Size = New System.Drawing.Size(621, 381)
        Me.ThemedPanel1.TabIndex = 21
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanel1, -1)
        '
        'uxLicenceServiceUrl
        '
        Me.uxLicenceServiceUrl.AutoAdjustMaxLength = True
        Me.uxLicenceServiceUrl.BindingEditable = True
        Me.uxLicenceServiceUrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxLicenceServiceUrl.BusinessObjectEvaluated = True
        Me.uxLicenceServiceUrl.Location = New System.Drawing.Point(106, 145)
        Me.uxLicenceServiceUrl.MaxLength = 100
        Me.uxLicenceServiceUrl.Name = "uxLicenceServiceUrl"
        Me.uxLicenceServiceUrl.ReadOnly = True
        Me.uxLicenceServiceUrl.Size = New System.Drawing.Size(325, 20)
        Me.uxLicenceServiceUrl.TabIndex = 23
        Me.TabOrderController1.SetTabOrder(Me.uxLicenceServiceUrl, 1)
        '
        'uxTestService
        '
        Me.uxTestService.Location = New System.Drawing.Point(469, 145)
        Me.uxTestService.Name = "uxTestService"
        Me.uxTestService.ParentContainer = Me
        Me.uxTestService.Size = New System.Drawing.Size(125, 23)
        Me.uxTestService.TabIndex = 22
        Me.TabOrderController1.SetTabOrder(Me.uxTestService, 9)
        Me.uxTestService.Text = "Test Connection"
        '
        'uxGetDeactivateCodeButton
        '
        Me.uxGetDeactivateCodeButton.Location = New System.Drawing.Point(468, 181)
        Me.uxGetDeactivateCodeButton.Name = "uxGetDeactivateCodeButton"
        Me.uxGetDeactivateCodeButton.ParentContainer = Me
        Me.uxGetDeactivateCodeButton.Size = New System.Drawing.Size(125, 23)
        Me.uxGetDeactivateCodeButton.TabIndex = 21
        Me.TabOrderController1.SetTabOrder(Me.uxGetDeactivateCodeButton, 9)
        Me.uxGetDeactivateCodeButton.Text = "Get Deactivation Code"
        '
        'uxDeactivationCode
        '
        Me.uxDeactivationCode.AutoAdjustMaxLength = True
        Me.uxDeactivationCode.BindingEditable = True
        Me.uxDeactivationCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxDeactivationCode.BusinessObjectEvaluated = True
        Me.uxDeactivationCode.Location = New System.Drawing.Point(368, 210)
        Me.uxDeactivationCode.MaxLength = 100
        Me.uxDeactivationCode.Multiline = True
        Me.uxDeactivationCode.Name = "uxDeactivationCode"
        Me.uxDeactivationCode.ReadOnly = True
        Me.uxDeactivationCode.Size = New System.Drawing.Size(241, 62)
        Me.uxDeactivationCode.TabIndex = 20
        Me.TabOrderController1.SetTabOrder(Me.uxDeactivationCode, 1)
        '
        'uxDeactivateButton
        '
        Me.uxDeactivateButton.Location = New System.Drawing.Point(368, 181)
        Me.uxDeactivateButton.Name = "uxDeactivateButton"
        Me.uxDeactivateButton.ParentContainer = Me
        Me.uxDeactivateButton.Size = New System.Drawing.Size(75, 23)
        Me.uxDeactivateButton.TabIndex = 19
        Me.TabOrderController1.SetTabOrder(Me.uxDeactivateButton, 9)
        Me.uxDeactivateButton.Text = "Deactivate"
        '
        'uxIsEvaluation
        '
        Me.uxIsEvaluation.AutoSize = True
        Me.uxIsEvaluation.BackColor = System.Drawing.Color.Transparent
        Me.uxIsEvaluation.BusinessObjectEvaluated = True
        Me.uxIsEvaluation.Location = New System.Drawing.Point(106, 198)
        Me.uxIsEvaluation.Name = "uxIsEvaluation"
        Me.uxIsEvaluation.ParentContainer = Me
        Me.uxIsEvaluation.Size = New System.Drawing.Size(76, 17)
        Me.uxIsEvaluation.TabIndex = 18
        Me.TabOrderController1.SetTabOrder(Me.uxIsEvaluation, 8)
        Me.uxIsEvaluation.Text = "Evaluation"
        Me.uxIsEvaluation.UseVisualStyleBackColor = False
        '
        'uxHasMachineCode
        '
        Me.uxHasMachineCode.AutoSize = True
        Me.uxHasMachineCode.BackColor = System.Drawing.Color.Transparent
        Me.uxHasMachineCode.BusinessObjectEvaluated = True
        Me.uxHasMachineCode.Location = New System.Drawing.Point(188, 198)
        Me.uxHasMachineCode.Name = "uxHasMachineCode"
        Me.uxHasMachineCode.ParentContainer = Me
        Me.uxHasMachineCode.Size = New System.Drawing.Size(117, 17)
        Me.uxHasMachineCode.TabIndex = 17
        Me.TabOrderController1.SetTabOrder(Me.uxHasMachineCode, 8)
        Me.uxHasMachineCode.Text = "Has Machine Code"
        Me.uxHasMachineCode.UseVisualStyleBackColor = False
        '
        'uxMaxActivations
        '
        Me.uxMaxActivations.AutoAdjustMaxLength = True
        Me.uxMaxActivations.BindingEditable = True
        Me.uxMaxActivations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxMaxActivations.BusinessObjectEvaluated = True
        Me.uxMaxActivations.Location = New System.Drawing.Point(106, 172)
        Me.uxMaxActivations.MaxLength = 100
        Me.uxMaxActivations.Name = "uxMaxActivations"
        Me.uxMaxActivations.ReadOnly = True
        Me.uxMaxActivations.Size = New System.Drawing.Size(96, 20)
        Me.uxMaxActivations.TabIndex = 15
        Me.TabOrderController1.SetTabOrder(Me.uxMaxActivations, 1)
        '
        'lblMaxActivations
        '
        Me.lblMaxActivations.AutoSize = True
        Me.lblMaxActivations.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxActivations.IgnoreManageReadOnlyState = True
        Me.lblMaxActivations.Location = New System.Drawing.Point(16, 174)
        Me.lblMaxActivations.Name = "lblMaxActivations"
        Me.lblMaxActivations.ParentContainer = Me
        Me.lblMaxActivations.Size = New System.Drawing.Size(82, 13)
        Me.lblMaxActivations.TabIndex = 16
        Me.TabOrderController1.SetTabOrder(Me.lblMaxActivations, -1)
        Me.lblMaxActivations.Text = "Max Activations:"
        '
        'uxLicenseCode
        '
        Me.uxLicenseCode.AutoAdjustMaxLength = True
        Me.uxLicenseCode.BindingEditable = True
        Me.uxLicenseCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxLicenseCode.BusinessObjectEvaluated = True
        Me.uxLicenseCode.Location = New System.Drawing.Point(106, 87)
        Me.uxLicenseCode.MaxLength = 100
        Me.uxLicenseCode.Multiline = True
        Me.uxLicenseCode.Name = "uxLicenseCode"
        Me.uxLicenseCode.ReadOnly = True
        Me.uxLicenseCode.Size = New System.Drawing.Size(488, 51)
        Me.uxLicenseCode.TabIndex = 13
        Me.TabOrderController1.SetTabOrder(Me.uxLicenseCode, 1)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(16, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 14
        Me.TabOrderController1.SetTabOrder(Me.Label2, -1)
        Me.Label2.Text = "License"
        '
        'uxValidationKey
        '
        Me.uxValidationKey.AutoAdjustMaxLength = True
        Me.uxValidationKey.BindingEditable = True
        Me.uxValidationKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxValidationKey.BusinessObjectEvaluated = True
        Me.uxValidationKey.Location = New System.Drawing.Point(106, 33)
        Me.uxValidationKey.MaxLength = 100
        Me.uxValidationKey.Multiline = True
        Me.uxValidationKey.Name = "uxValidationKey"
        Me.uxValidationKey.ReadOnly = True
        Me.uxValidationKey.Size = New System.Drawing.Size(488, 47)
        Me.uxValidationKey.TabIndex = 11
        Me.TabOrderController1.SetTabOrder(Me.uxValidationKey, 1)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(16, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 12
        Me.TabOrderController1.SetTabOrder(Me.Label1, -1)
        Me.Label1.Text = "Platform Key:"
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Setup your software and enjoy the benefits of being a licensed user."
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = Licensing.LargeIcons.key
        Me.GradientFormHeader1.HeaderImageLocation = MicroFour.StrataFrame.UI.Windows.Forms.HeaderImagePosition.TopRight
        Me.GradientFormHeader1.ImageLeft = 12
        Me.GradientFormHeader1.ImageTop = 12
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "HeaderText"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(621, 60)
        Me.GradientFormHeader1.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.GradientFormHeader1, -1)
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "License"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.IgnoreManageReadOnlyState = True
        Me.Label3.Location = New System.Drawing.Point(12, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.ParentContainer = Me
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 24
        Me.TabOrderController1.SetTabOrder(Me.Label3, -1)
        Me.Label3.Text = "Service URL:"
        '
        'uxEvalDialogTest
        '
        Me.uxEvalDialogTest.Location = New System.Drawing.Point(95, 296)
        Me.uxEvalDialogTest.Name = "uxEvalDialogTest"
        Me.uxEvalDialogTest.ParentContainer = Me
        Me.uxEvalDialogTest.Size = New System.Drawing.Size(125, 23)
        Me.uxEvalDialogTest.TabIndex = 25
        Me.TabOrderController1.SetTabOrder(Me.uxEvalDialogTest, 9)
        Me.uxEvalDialogTest.Text = "Evaluation Dialog"
        '
        'LicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 441)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.ErrorProviderBlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.FocusControlOnEdit = Me.uxCancelButton
        Me.HelpProvider1.SetHelpKeyword(Me, "")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IncludeInFormEditType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.Editable
        Me.IncludeInFormUndoType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.Editable
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LicenseForm"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowIcon = False
        Me.Text = ""
        Me.ThemedPanel1.ResumeLayout(False)
        Me.ThemedPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents uxMachineCode As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents lblMachineId As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxCancelButton As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents uxOkButton As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents TabOrderController1 As MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents uxValidationKey As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLicenseCode As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxMaxActivations As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents lblMaxActivations As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxHasMachineCode As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents uxIsEvaluation As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents uxDeactivateButton As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents uxDeactivationCode As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxGetDeactivateCodeButton As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents uxTestService As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents uxLicenceServiceUrl As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxEvalDialogTest As MicroFour.StrataFrame.UI.Windows.Forms.Button
End Class

End Namespace
