Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsMaintenance
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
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
        Dim MultiColumnItem1 As MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem()
        Dim MultiColumnItem2 As MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem()
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings()
        Dim ListPopulationSettings2 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings()
        Dim ListPopulationSettings3 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsMaintenance))
        Me.uxCancelButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxOkButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxDatabaseSelectionGroup = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.uxDatabaseSelectionMode = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.UserSettingsBO1 = New FenlaBex.Business.UserSettingsBO(Me.components)
        Me.SettingsBO1 = New FenlaBex.Business.SettingsBO(Me.components)
        Me.uxBackupGroup = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.uxBackupOnExit = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.uxDefaultsGroup = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.uxTaxCode = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.uxIncomeType = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.uxExpenseType = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.uxTaxcodeLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxIncometypeLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxExpensestypeLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessInfoGroup = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.uxCompanyName = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxAbn = New MicroFour.StrataFrame.UI.Windows.Forms.MaskedTextbox()
        Me.uxAcn = New MicroFour.StrataFrame.UI.Windows.Forms.MaskedTextbox()
        Me.uxAbnLable = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxAcnLable = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.lblCompanyName = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.TabOrderController1 = New MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController()
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        CType(Me.uxDatabaseSelectionGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxDatabaseSelectionGroup.SuspendLayout()
        CType(Me.uxBackupGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxBackupGroup.SuspendLayout()
        CType(Me.uxDefaultsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxDefaultsGroup.SuspendLayout()
        CType(Me.uxBusinessInfoGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxBusinessInfoGroup.SuspendLayout()
        Me.ThemedPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxCancelButton
        '
        Me.uxCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxCancelButton.Location = New System.Drawing.Point(224, 439)
        Me.uxCancelButton.Name = "uxCancelButton"
        Me.uxCancelButton.ParentContainer = Me
        Me.uxCancelButton.Size = New System.Drawing.Size(75, 23)
        Me.uxCancelButton.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.uxCancelButton, 0.0R)
        Me.uxCancelButton.Text = "Cancel"
        '
        'uxOkButton
        '
        Me.uxOkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.uxOkButton.Location = New System.Drawing.Point(128, 439)
        Me.uxOkButton.Name = "uxOkButton"
        Me.uxOkButton.ParentContainer = Me
        Me.uxOkButton.Size = New System.Drawing.Size(75, 23)
        Me.uxOkButton.TabIndex = 10
        Me.TabOrderController1.SetTabOrder(Me.uxOkButton, 9.0R)
        Me.uxOkButton.Text = "Ok"
        '
        'uxDatabaseSelectionGroup
        '
        Me.uxDatabaseSelectionGroup.Controls.Add(Me.uxDatabaseSelectionMode)
        Me.uxDatabaseSelectionGroup.Location = New System.Drawing.Point(12, 296)
        Me.uxDatabaseSelectionGroup.Name = "uxDatabaseSelectionGroup"
        Me.uxDatabaseSelectionGroup.ParentContainer = Me
        Me.uxDatabaseSelectionGroup.Size = New System.Drawing.Size(398, 55)
        Me.uxDatabaseSelectionGroup.TabIndex = 18
        Me.TabOrderController1.SetTabOrder(Me.uxDatabaseSelectionGroup, -1.0R)
        Me.uxDatabaseSelectionGroup.TabStop = False
        Me.uxDatabaseSelectionGroup.Title = "Database Selection"
        '
        'uxDatabaseSelectionMode
        '
        Me.uxDatabaseSelectionMode.BindingField = "DatabaseSelectionMode"
        Me.uxDatabaseSelectionMode.BusinessObjectEvaluated = True
        MultiColumnItem1.Name = "Column1"
        MultiColumnItem2.Name = "Column2"
        Me.uxDatabaseSelectionMode.Columns.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem() {MultiColumnItem1, MultiColumnItem2})
        Me.uxDatabaseSelectionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxDatabaseSelectionMode.FormattingEnabled = True
        Me.uxDatabaseSelectionMode.Location = New System.Drawing.Point(83, 29)
        Me.uxDatabaseSelectionMode.Name = "uxDatabaseSelectionMode"
        Me.uxDatabaseSelectionMode.ParentContainer = Me
        Me.uxDatabaseSelectionMode.PopulationEnumName = "DatabaseSelectionMode"
        Me.uxDatabaseSelectionMode.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Enum
        Me.uxDatabaseSelectionMode.Size = New System.Drawing.Size(223, 21)
        Me.uxDatabaseSelectionMode.Sorted = False
        Me.uxDatabaseSelectionMode.TabIndex = 4
        Me.TabOrderController1.SetTabOrder(Me.uxDatabaseSelectionMode, 7.0R)
        Me.uxDatabaseSelectionMode.ValueMemberDataType = MicroFour.StrataFrame.UI.ListValueMemberDataType.Integer
        '
        'UserSettingsBO1
        '
        Me.UserSettingsBO1.IncludeInFormEdit = True
        Me.UserSettingsBO1.IncludeInFormUndo = True
        Me.UserSettingsBO1.ParentContainer = Me
        Me.UserSettingsBO1.PrimaryKeyIsAutoIncremented = False
        Me.UserSettingsBO1.SetDirtyOnEdit = False
        Me.UserSettingsBO1.SynchronizingObject = Me
        '
        'SettingsBO1
        '
        Me.SettingsBO1.IncludeInFormEdit = True
        Me.SettingsBO1.IncludeInFormUndo = True
        Me.SettingsBO1.ParentContainer = Me
        Me.SettingsBO1.PrimaryKeyIsAutoIncremented = False
        Me.SettingsBO1.SetDirtyOnEdit = False
        Me.SettingsBO1.SynchronizingObject = Me
        '
        'uxBackupGroup
        '
        Me.uxBackupGroup.Controls.Add(Me.uxBackupOnExit)
        Me.uxBackupGroup.Location = New System.Drawing.Point(12, 359)
        Me.uxBackupGroup.Name = "uxBackupGroup"
        Me.uxBackupGroup.ParentContainer = Me
        Me.uxBackupGroup.Size = New System.Drawing.Size(398, 62)
        Me.uxBackupGroup.TabIndex = 17
        Me.TabOrderController1.SetTabOrder(Me.uxBackupGroup, -1.0R)
        Me.uxBackupGroup.TabStop = False
        Me.uxBackupGroup.Title = "Backup"
        '
        'uxBackupOnExit
        '
        Me.uxBackupOnExit.AutoSize = True
        Me.uxBackupOnExit.BindingField = "BackupOnExit"
        Me.uxBackupOnExit.BusinessObject = Me.UserSettingsBO1
        Me.uxBackupOnExit.BusinessObjectEvaluated = True
        Me.uxBackupOnExit.Location = New System.Drawing.Point(97, 31)
        Me.uxBackupOnExit.Name = "uxBackupOnExit"
        Me.uxBackupOnExit.ParentContainer = Me
        Me.uxBackupOnExit.Size = New System.Drawing.Size(147, 17)
        Me.uxBackupOnExit.TabIndex = 9
        Me.TabOrderController1.SetTabOrder(Me.uxBackupOnExit, 8.0R)
        Me.uxBackupOnExit.Text = "Backup On Exit"
        '
        'uxDefaultsGroup
        '
        Me.uxDefaultsGroup.Controls.Add(Me.uxTaxCode)
        Me.uxDefaultsGroup.Controls.Add(Me.uxIncomeType)
        Me.uxDefaultsGroup.Controls.Add(Me.uxExpenseType)
        Me.uxDefaultsGroup.Controls.Add(Me.uxTaxcodeLabel)
        Me.uxDefaultsGroup.Controls.Add(Me.uxIncometypeLabel)
        Me.uxDefaultsGroup.Controls.Add(Me.uxExpensestypeLabel)
        Me.uxDefaultsGroup.Location = New System.Drawing.Point(12, 153)
        Me.uxDefaultsGroup.Name = "uxDefaultsGroup"
        Me.uxDefaultsGroup.ParentContainer = Me
        Me.uxDefaultsGroup.Size = New System.Drawing.Size(398, 135)
        Me.uxDefaultsGroup.TabIndex = 15
        Me.TabOrderController1.SetTabOrder(Me.uxDefaultsGroup, -1.0R)
        Me.uxDefaultsGroup.TabStop = False
        Me.uxDefaultsGroup.Title = "Defaults"
        '
        'uxTaxCode
        '
        Me.uxTaxCode.BindingField = "DefaultTax"
        Me.uxTaxCode.BusinessObject = Me.SettingsBO1
        Me.uxTaxCode.BusinessObjectEvaluated = True
        Me.uxTaxCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxTaxCode.FormattingEnabled = True
        Me.uxTaxCode.Location = New System.Drawing.Point(151, 91)
        Me.uxTaxCode.Name = "uxTaxCode"
        Me.uxTaxCode.ParentContainer = Me
        ListPopulationSettings1.BusinessObjectType = "LookupTaxCodeBO"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"TaxCode"})
        ListPopulationSettings1.DropDownFormatString = ""
        ListPopulationSettings1.FormatString = "N0"
        ListPopulationSettings1.MethodToExecute = "FillByShortName"
        ListPopulationSettings1.ValueMember = "TaxID"
        Me.uxTaxCode.PopulationDataSourceSettings = ListPopulationSettings1
        Me.uxTaxCode.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.BusinessObject
        Me.uxTaxCode.Size = New System.Drawing.Size(223, 21)
        Me.uxTaxCode.TabIndex = 5
        Me.TabOrderController1.SetTabOrder(Me.uxTaxCode, 6.0R)
        Me.uxTaxCode.ValueMemberDataType = MicroFour.StrataFrame.UI.ListValueMemberDataType.Long
        '
        'uxIncomeType
        '
        Me.uxIncomeType.BindingField = "DefaultIncomeType"
        Me.uxIncomeType.BusinessObject = Me.SettingsBO1
        Me.uxIncomeType.BusinessObjectEvaluated = True
        Me.uxIncomeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxIncomeType.FormattingEnabled = True
        Me.uxIncomeType.Location = New System.Drawing.Point(151, 65)
        Me.uxIncomeType.Name = "uxIncomeType"
        Me.uxIncomeType.ParentContainer = Me
        ListPopulationSettings2.BusinessObjectType = "LookupExpenseIncomeTypeBO"
        ListPopulationSettings2.DisplayFieldNames.AddRange(New String() {"ExpenseName"})
        ListPopulationSettings2.DropDownFormatString = ""
        ListPopulationSettings2.FormatString = "N0"
        ListPopulationSettings2.MethodToExecute = "FillByShortName"
        ListPopulationSettings2.ValueMember = "ExpenseID"
        Me.uxIncomeType.PopulationDataSourceSettings = ListPopulationSettings2
        Me.uxIncomeType.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.BusinessObject
        Me.uxIncomeType.Size = New System.Drawing.Size(223, 21)
        Me.uxIncomeType.TabIndex = 4
        Me.TabOrderController1.SetTabOrder(Me.uxIncomeType, 5.0R)
        Me.uxIncomeType.ValueMemberDataType = MicroFour.StrataFrame.UI.ListValueMemberDataType.Long
        '
        'uxExpenseType
        '
        Me.uxExpenseType.BindingField = "DefaultExpenseType"
        Me.uxExpenseType.BusinessObject = Me.SettingsBO1
        Me.uxExpenseType.BusinessObjectEvaluated = True
        Me.uxExpenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxExpenseType.FormattingEnabled = True
        Me.uxExpenseType.Location = New System.Drawing.Point(151, 39)
        Me.uxExpenseType.Name = "uxExpenseType"
        Me.uxExpenseType.ParentContainer = Me
        ListPopulationSettings3.BusinessObjectType = "LookupExpenseIncomeTypeBO"
        ListPopulationSettings3.DisplayFieldNames.AddRange(New String() {"ExpenseName"})
        ListPopulationSettings3.DropDownFormatString = ""
        ListPopulationSettings3.FormatString = "N0"
        ListPopulationSettings3.MethodToExecute = "FillByShortName"
        ListPopulationSettings3.ValueMember = "ExpenseID"
        Me.uxExpenseType.PopulationDataSourceSettings = ListPopulationSettings3
        Me.uxExpenseType.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.BusinessObject
        Me.uxExpenseType.Size = New System.Drawing.Size(223, 21)
        Me.uxExpenseType.TabIndex = 3
        Me.TabOrderController1.SetTabOrder(Me.uxExpenseType, 4.0R)
        Me.uxExpenseType.ValueMemberDataType = MicroFour.StrataFrame.UI.ListValueMemberDataType.Long
        '
        'uxTaxcodeLabel
        '
        Me.uxTaxcodeLabel.AutoSize = True
        Me.uxTaxcodeLabel.IgnoreManageReadOnlyState = True
        Me.uxTaxcodeLabel.Location = New System.Drawing.Point(25, 94)
        Me.uxTaxcodeLabel.Name = "uxTaxcodeLabel"
        Me.uxTaxcodeLabel.ParentContainer = Me
        Me.uxTaxcodeLabel.Size = New System.Drawing.Size(56, 13)
        Me.uxTaxcodeLabel.TabIndex = 13
        Me.TabOrderController1.SetTabOrder(Me.uxTaxcodeLabel, -1.0R)
        Me.uxTaxcodeLabel.Text = "Tax Code:"
        '
        'uxIncometypeLabel
        '
        Me.uxIncometypeLabel.AutoSize = True
        Me.uxIncometypeLabel.IgnoreManageReadOnlyState = True
        Me.uxIncometypeLabel.Location = New System.Drawing.Point(25, 68)
        Me.uxIncometypeLabel.Name = "uxIncometypeLabel"
        Me.uxIncometypeLabel.ParentContainer = Me
        Me.uxIncometypeLabel.Size = New System.Drawing.Size(115, 13)
        Me.uxIncometypeLabel.TabIndex = 11
        Me.TabOrderController1.SetTabOrder(Me.uxIncometypeLabel, -1.0R)
        Me.uxIncometypeLabel.Text = "Default Income Type:"
        '
        'uxExpensestypeLabel
        '
        Me.uxExpensestypeLabel.AutoSize = True
        Me.uxExpensestypeLabel.IgnoreManageReadOnlyState = True
        Me.uxExpensestypeLabel.Location = New System.Drawing.Point(25, 42)
        Me.uxExpensestypeLabel.Name = "uxExpensestypeLabel"
        Me.uxExpensestypeLabel.ParentContainer = Me
        Me.uxExpensestypeLabel.Size = New System.Drawing.Size(126, 13)
        Me.uxExpensestypeLabel.TabIndex = 9
        Me.TabOrderController1.SetTabOrder(Me.uxExpensestypeLabel, -1.0R)
        Me.uxExpensestypeLabel.Text = "Default Expense Type:"
        '
        'uxBusinessInfoGroup
        '
        Me.uxBusinessInfoGroup.Controls.Add(Me.uxCompanyName)
        Me.uxBusinessInfoGroup.Controls.Add(Me.uxAbn)
        Me.uxBusinessInfoGroup.Controls.Add(Me.uxAcn)
        Me.uxBusinessInfoGroup.Controls.Add(Me.uxAbnLable)
        Me.uxBusinessInfoGroup.Controls.Add(Me.uxAcnLable)
        Me.uxBusinessInfoGroup.Controls.Add(Me.lblCompanyName)
        Me.uxBusinessInfoGroup.Location = New System.Drawing.Point(12, 10)
        Me.uxBusinessInfoGroup.Name = "uxBusinessInfoGroup"
        Me.uxBusinessInfoGroup.ParentContainer = Me
        Me.uxBusinessInfoGroup.Size = New System.Drawing.Size(398, 135)
        Me.uxBusinessInfoGroup.TabIndex = 10
        Me.TabOrderController1.SetTabOrder(Me.uxBusinessInfoGroup, -1.0R)
        Me.uxBusinessInfoGroup.Title = "Business Information"
        '
        'uxCompanyName
        '
        Me.uxCompanyName.AutoAdjustMaxLength = True
        Me.uxCompanyName.BindingEditable = True
        Me.uxCompanyName.BindingField = "CompanyName"
        Me.uxCompanyName.BusinessObject = Me.SettingsBO1
        Me.uxCompanyName.BusinessObjectEvaluated = True
        Me.uxCompanyName.Location = New System.Drawing.Point(116, 39)
        Me.uxCompanyName.MaxLength = 100
        Me.uxCompanyName.Name = "uxCompanyName"
        Me.uxCompanyName.Size = New System.Drawing.Size(258, 20)
        Me.uxCompanyName.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.uxCompanyName, 1.0R)
        '
        'uxAbn
        '
        Me.uxAbn.BindingField = "ABN"
        Me.uxAbn.BusinessObject = Me.SettingsBO1
        Me.uxAbn.BusinessObjectEvaluated = True
        Me.uxAbn.DisabledBackColor = System.Drawing.Color.White
        Me.uxAbn.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.uxAbn.Location = New System.Drawing.Point(116, 91)
        Me.uxAbn.Mask = "00 000 000 000"
        Me.uxAbn.Name = "uxAbn"
        Me.uxAbn.Size = New System.Drawing.Size(100, 20)
        Me.uxAbn.TabIndex = 2
        Me.TabOrderController1.SetTabOrder(Me.uxAbn, 3.0R)
        Me.uxAbn.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'uxAcn
        '
        Me.uxAcn.BindingField = "ACN"
        Me.uxAcn.BusinessObject = Me.SettingsBO1
        Me.uxAcn.BusinessObjectEvaluated = True
        Me.uxAcn.DisabledBackColor = System.Drawing.Color.White
        Me.uxAcn.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.uxAcn.Location = New System.Drawing.Point(116, 65)
        Me.uxAcn.Mask = "000 000 000"
        Me.uxAcn.Name = "uxAcn"
        Me.uxAcn.Size = New System.Drawing.Size(100, 20)
        Me.uxAcn.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.uxAcn, 2.0R)
        Me.uxAcn.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'uxAbnLable
        '
        Me.uxAbnLable.AutoSize = True
        Me.uxAbnLable.IgnoreManageReadOnlyState = True
        Me.uxAbnLable.Location = New System.Drawing.Point(25, 94)
        Me.uxAbnLable.Name = "uxAbnLable"
        Me.uxAbnLable.ParentContainer = Me
        Me.uxAbnLable.Size = New System.Drawing.Size(32, 13)
        Me.uxAbnLable.TabIndex = 13
        Me.TabOrderController1.SetTabOrder(Me.uxAbnLable, -1.0R)
        Me.uxAbnLable.Text = "ABN:"
        '
        'uxAcnLable
        '
        Me.uxAcnLable.AutoSize = True
        Me.uxAcnLable.IgnoreManageReadOnlyState = True
        Me.uxAcnLable.Location = New System.Drawing.Point(25, 68)
        Me.uxAcnLable.Name = "uxAcnLable"
        Me.uxAcnLable.ParentContainer = Me
        Me.uxAcnLable.Size = New System.Drawing.Size(32, 13)
        Me.uxAcnLable.TabIndex = 11
        Me.TabOrderController1.SetTabOrder(Me.uxAcnLable, -1.0R)
        Me.uxAcnLable.Text = "ACN:"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.IgnoreManageReadOnlyState = True
        Me.lblCompanyName.Location = New System.Drawing.Point(25, 42)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.ParentContainer = Me
        Me.lblCompanyName.Size = New System.Drawing.Size(85, 13)
        Me.lblCompanyName.TabIndex = 9
        Me.TabOrderController1.SetTabOrder(Me.lblCompanyName, -1.0R)
        Me.lblCompanyName.Text = "Company Name:"
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.uxBusinessInfoGroup)
        Me.ThemedPanel1.Controls.Add(Me.uxDefaultsGroup)
        Me.ThemedPanel1.Controls.Add(Me.uxDatabaseSelectionGroup)
        Me.ThemedPanel1.Controls.Add(Me.uxBackupGroup)
        Me.ThemedPanel1.Controls.Add(Me.uxOkButton)
        Me.ThemedPanel1.Controls.Add(Me.uxCancelButton)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 60)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.Size = New System.Drawing.Size(419, 471)
        Me.ThemedPanel1.TabIndex = 21
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanel1, -1.0R)
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Maintain Application Settings"
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = Global.Licensing.LargeIcons.gear_preferences
        Me.GradientFormHeader1.HeaderImageLocation = MicroFour.StrataFrame.UI.Windows.Forms.HeaderImagePosition.Left
        Me.GradientFormHeader1.ImageLeft = 12
        Me.GradientFormHeader1.ImageTop = 12
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Caption"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(419, 60)
        Me.GradientFormHeader1.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.GradientFormHeader1, -1.0R)
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "$ResourceString.GradientFormHeader_Caption"
        '
        'SettingsMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 531)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.ErrorProviderBlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.FocusControlOnEdit = Me.uxCancelButton
        Me.HelpProvider1.SetHelpKeyword(Me, "")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IncludeInFormEditType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.DoNotForceIncludeInFormEdit
        Me.IncludeInFormUndoType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.DoNotForceIncludeInFormUndo
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsMaintenance"
        Me.PrimaryBusinessObject = Me.SettingsBO1
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowIcon = False
        Me.Text = ""
        CType(Me.uxDatabaseSelectionGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxDatabaseSelectionGroup.ResumeLayout(False)
        CType(Me.uxBackupGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxBackupGroup.ResumeLayout(False)
        Me.uxBackupGroup.PerformLayout()
        CType(Me.uxDefaultsGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxDefaultsGroup.ResumeLayout(False)
        Me.uxDefaultsGroup.PerformLayout()
        CType(Me.uxBusinessInfoGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxBusinessInfoGroup.ResumeLayout(False)
        Me.uxBusinessInfoGroup.PerformLayout()
        Me.ThemedPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents SettingsBO1 As FenlaBex.Business.SettingsBO
    Friend WithEvents uxBusinessInfoGroup As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents uxDefaultsGroup As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents uxTaxcodeLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxIncometypeLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxExpensestypeLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxAbn As MicroFour.StrataFrame.UI.Windows.Forms.MaskedTextbox
    Friend WithEvents uxAbnLable As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxAcn As MicroFour.StrataFrame.UI.Windows.Forms.MaskedTextbox
    Friend WithEvents uxAcnLable As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxCompanyName As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents lblCompanyName As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBackupGroup As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents uxTaxCode As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents uxIncomeType As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents uxExpenseType As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents uxDatabaseSelectionGroup As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents uxBackupOnExit As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents uxCancelButton As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents uxOkButton As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents UserSettingsBO1 As FenlaBex.Business.UserSettingsBO
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents TabOrderController1 As MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController
    Friend WithEvents uxDatabaseSelectionMode As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
