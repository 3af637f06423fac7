Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.UI
Imports GTS.Library
Imports FenlaBex.Business

Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransactionEditBase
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
        Me.components = New System.ComponentModel.Container
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim ListPopulationSettings2 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TransactionEditBase))
        Me.FormHeader = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.uxNotesLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxNotes = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.TransactionBO1 = New FenlaBex.Business.TransactionBO(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.uxDescriptionText = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.uxAccount = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.uxAccountType = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.uxTransactionDate = New MicroFour.StrataFrame.UI.Windows.Forms.DateTimePicker
        Me.uxDescriptionLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxACLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxACTypeLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxDateLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxCancelButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.uxSaveButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.TabOrderController = New MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.BackgroundPanel = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.uxTransactionDateWarningLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.ToolStrip = New MicroFour.StrataFrame.UI.Windows.Forms.MaintenanceFormToolStrip
        Me.ContextMenuStrip1.SuspendLayout()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FormHeader
        '
        Me.FormHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.FormHeader.Location = New System.Drawing.Point(0, 0)
        Me.FormHeader.Name = "FormHeader"
        Me.FormHeader.ParentContainer = Me
        Me.FormHeader.PropertyToLocalize = "Add"
        Me.FormHeader.Size = New System.Drawing.Size(545, 60)
        Me.FormHeader.TabIndex = 1
        Me.TabOrderController.SetTabOrder(Me.FormHeader, -1)
        Me.FormHeader.TabStop = False
        Me.FormHeader.Title = "Add"
        '
        'uxNotesLabel
        '
        Me.uxNotesLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uxNotesLabel.AutoSize = True
        Me.uxNotesLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxNotesLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxNotesLabel.IgnoreManageReadOnlyState = True
        Me.uxNotesLabel.Location = New System.Drawing.Point(14, 416)
        Me.uxNotesLabel.Name = "uxNotesLabel"
        Me.uxNotesLabel.ParentContainer = Me
        Me.uxNotesLabel.Size = New System.Drawing.Size(42, 16)
        Me.uxNotesLabel.TabIndex = 46
        Me.TabOrderController.SetTabOrder(Me.uxNotesLabel, -1)
        Me.uxNotesLabel.Text = "Notes"
        Me.uxNotesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxNotes
        '
        Me.uxNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxNotes.AutoAdjustMaxLength = True
        Me.uxNotes.BindingEditable = True
        Me.uxNotes.BindingField = "Notes"
        Me.uxNotes.BusinessObject = Me.TransactionBO1
        Me.uxNotes.BusinessObjectEvaluated = True
        Me.uxNotes.ContextMenuStrip = Me.ContextMenuStrip1
        Me.uxNotes.Location = New System.Drawing.Point(62, 416)
        Me.uxNotes.MaxLength = 255
        Me.uxNotes.Multiline = True
        Me.uxNotes.Name = "uxNotes"
        Me.uxNotes.Size = New System.Drawing.Size(457, 53)
        Me.uxNotes.TabIndex = 42
        Me.TabOrderController.SetTabOrder(Me.uxNotes, 11)
        '
        'TransactionBO1
        '
        Me.TransactionBO1.DeleteChildrenConfirmed = False
        Me.TransactionBO1.IncludeInFormAdd = True
        Me.TransactionBO1.IncludeInFormDelete = True
        Me.TransactionBO1.IncludeInFormEdit = True
        Me.TransactionBO1.IncludeInFormNavigate = True
        Me.TransactionBO1.IncludeInFormUndo = True
        Me.TransactionBO1.ManageUIReadOnlyState = False
        Me.TransactionBO1.ParentContainer = Me
        Me.TransactionBO1.SetDirtyOnEdit = False
        Me.TransactionBO1.SynchronizingObject = Me
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenuCut, Me.ContextMenuCopy, Me.ContextMenuPaste})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(102, 70)
        Me.TabOrderController.SetTabOrder(Me.ContextMenuStrip1, -1)
        '
        'ContextMenuCut
        '
        Me.ContextMenuCut.Image = Global.Licensing.CommonIcons.cut
        Me.ContextMenuCut.Name = "ContextMenuCut"
        Me.ContextMenuCut.Size = New System.Drawing.Size(101, 22)
        Me.ContextMenuCut.Text = "Cut"
        '
        'ContextMenuCopy
        '
        Me.ContextMenuCopy.Image = Global.Licensing.CommonIcons.copy
        Me.ContextMenuCopy.Name = "ContextMenuCopy"
        Me.ContextMenuCopy.Size = New System.Drawing.Size(101, 22)
        Me.ContextMenuCopy.Text = "Copy"
        '
        'ContextMenuPaste
        '
        Me.ContextMenuPaste.Image = Global.Licensing.CommonIcons.paste
        Me.ContextMenuPaste.Name = "ContextMenuPaste"
        Me.ContextMenuPaste.Size = New System.Drawing.Size(101, 22)
        Me.ContextMenuPaste.Text = "Paste"
        '
        'uxDescriptionText
        '
        Me.uxDescriptionText.AutoAdjustMaxLength = True
        Me.uxDescriptionText.BindingEditable = True
        Me.uxDescriptionText.BindingField = "Description"
        Me.uxDescriptionText.BusinessObject = Me.TransactionBO1
        Me.uxDescriptionText.BusinessObjectEvaluated = True
        Me.uxDescriptionText.ContextMenuStrip = Me.ContextMenuStrip1
        Me.uxDescriptionText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxDescriptionText.Location = New System.Drawing.Point(130, 135)
        Me.uxDescriptionText.MaxLength = 50
        Me.uxDescriptionText.Name = "uxDescriptionText"
        Me.uxDescriptionText.Size = New System.Drawing.Size(313, 22)
        Me.uxDescriptionText.TabIndex = 33
        Me.TabOrderController.SetTabOrder(Me.uxDescriptionText, 4)
        '
        'uxAccount
        '
        Me.uxAccount.BindingField = "AccountCode"
        Me.uxAccount.BusinessObject = Me.TransactionBO1
        Me.uxAccount.BusinessObjectEvaluated = True
        Me.uxAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxAccount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxAccount.FormattingEnabled = True
        Me.uxAccount.Location = New System.Drawing.Point(130, 102)
        Me.uxAccount.Name = "uxAccount"
        Me.uxAccount.ParentContainer = Me
        ListPopulationSettings1.BusinessObjectType = "AccountGroup"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"Description"})
        ListPopulationSettings1.DropDownFormatString = ""
        ListPopulationSettings1.FormatString = ""
        ListPopulationSettings1.MethodToExecute = "UP_AccountList_ByTypeSearchAndList"
        ListPopulationSettings1.ValueMember = "AccountCode"
        Me.uxAccount.PopulationDataSourceSettings = ListPopulationSettings1
        Me.uxAccount.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.DataSource
        Me.uxAccount.Size = New System.Drawing.Size(263, 24)
        Me.uxAccount.TabIndex = 2
        Me.TabOrderController.SetTabOrder(Me.uxAccount, 3)
        '
        'uxAccountType
        '
        Me.uxAccountType.BindingField = "AccountGroup"
        Me.uxAccountType.BusinessObject = Me.TransactionBO1
        Me.uxAccountType.BusinessObjectEvaluated = True
        Me.uxAccountType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxAccountType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxAccountType.FormattingEnabled = True
        Me.uxAccountType.Location = New System.Drawing.Point(130, 69)
        Me.uxAccountType.Name = "uxAccountType"
        Me.uxAccountType.ParentContainer = Me
        ListPopulationSettings2.BusinessObjectType = "AccountGroupLookup"
        ListPopulationSettings2.DisplayFieldNames.AddRange(New String() {"Description"})
        ListPopulationSettings2.DropDownFormatString = ""
        ListPopulationSettings2.FormatString = ""
        ListPopulationSettings2.MethodToExecute = "UP_AccountGroup_SearchAndList"
        ListPopulationSettings2.ValueMember = "AccountGroup"
        Me.uxAccountType.PopulationDataSourceSettings = ListPopulationSettings2
        Me.uxAccountType.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.DataSource
        Me.uxAccountType.Size = New System.Drawing.Size(263, 24)
        Me.uxAccountType.TabIndex = 1
        Me.TabOrderController.SetTabOrder(Me.uxAccountType, 2)
        '
        'uxTransactionDate
        '
        Me.uxTransactionDate.BindingField = "TransactionDate"
        Me.uxTransactionDate.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
        Me.uxTransactionDate.BusinessObject = Me.TransactionBO1
        Me.uxTransactionDate.BusinessObjectEvaluated = True
        Me.uxTransactionDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTransactionDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.uxTransactionDate.IgnoreManageReadOnlyState = True
        Me.uxTransactionDate.Location = New System.Drawing.Point(130, 38)
        Me.uxTransactionDate.Name = "uxTransactionDate"
        Me.uxTransactionDate.Size = New System.Drawing.Size(108, 22)
        Me.uxTransactionDate.TabIndex = 0
        Me.TabOrderController.SetTabOrder(Me.uxTransactionDate, 1)
        Me.uxTransactionDate.Value = New Date(1800, 1, 1, 0, 0, 0, 0)
        '
        'uxDescriptionLabel
        '
        Me.uxDescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxDescriptionLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxDescriptionLabel.IgnoreManageReadOnlyState = True
        Me.uxDescriptionLabel.Location = New System.Drawing.Point(14, 138)
        Me.uxDescriptionLabel.Name = "uxDescriptionLabel"
        Me.uxDescriptionLabel.ParentContainer = Me
        Me.uxDescriptionLabel.Size = New System.Drawing.Size(88, 18)
        Me.uxDescriptionLabel.TabIndex = 3
        Me.TabOrderController.SetTabOrder(Me.uxDescriptionLabel, -1)
        Me.uxDescriptionLabel.Text = "Description"
        '
        'uxACLabel
        '
        Me.uxACLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxACLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxACLabel.IgnoreManageReadOnlyState = True
        Me.uxACLabel.Location = New System.Drawing.Point(14, 106)
        Me.uxACLabel.Name = "uxACLabel"
        Me.uxACLabel.ParentContainer = Me
        Me.uxACLabel.Size = New System.Drawing.Size(88, 18)
        Me.uxACLabel.TabIndex = 2
        Me.TabOrderController.SetTabOrder(Me.uxACLabel, -1)
        Me.uxACLabel.Text = "Account"
        '
        'uxACTypeLabel
        '
        Me.uxACTypeLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxACTypeLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxACTypeLabel.IgnoreManageReadOnlyState = True
        Me.uxACTypeLabel.Location = New System.Drawing.Point(14, 73)
        Me.uxACTypeLabel.Name = "uxACTypeLabel"
        Me.uxACTypeLabel.ParentContainer = Me
        Me.uxACTypeLabel.Size = New System.Drawing.Size(88, 18)
        Me.uxACTypeLabel.TabIndex = 1
        Me.TabOrderController.SetTabOrder(Me.uxACTypeLabel, -1)
        Me.uxACTypeLabel.Text = "Account Type"
        '
        'uxDateLabel
        '
        Me.uxDateLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxDateLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxDateLabel.IgnoreManageReadOnlyState = True
        Me.uxDateLabel.Location = New System.Drawing.Point(14, 41)
        Me.uxDateLabel.Name = "uxDateLabel"
        Me.uxDateLabel.ParentContainer = Me
        Me.uxDateLabel.Size = New System.Drawing.Size(88, 18)
        Me.uxDateLabel.TabIndex = 0
        Me.TabOrderController.SetTabOrder(Me.uxDateLabel, -1)
        Me.uxDateLabel.Text = "Date"
        '
        'uxCancelButton
        '
        Me.uxCancelButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.uxCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxCancelButton.Location = New System.Drawing.Point(280, 480)
        Me.uxCancelButton.Name = "uxCancelButton"
        Me.uxCancelButton.ParentContainer = Me
        Me.uxCancelButton.Size = New System.Drawing.Size(98, 39)
        Me.uxCancelButton.TabIndex = 28
        Me.TabOrderController.SetTabOrder(Me.uxCancelButton, 14)
        Me.uxCancelButton.Text = "Cancel"
        '
        'uxSaveButton
        '
        Me.uxSaveButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.uxSaveButton.Location = New System.Drawing.Point(167, 480)
        Me.uxSaveButton.Name = "uxSaveButton"
        Me.uxSaveButton.ParentContainer = Me
        Me.uxSaveButton.Size = New System.Drawing.Size(98, 39)
        Me.uxSaveButton.TabIndex = 26
        Me.TabOrderController.SetTabOrder(Me.uxSaveButton, 13)
        Me.uxSaveButton.Text = "Save"
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        Me.TabOrderController.SetTabOrder(Me.BottomToolStripPanel, -1)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        Me.TabOrderController.SetTabOrder(Me.TopToolStripPanel, -1)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        Me.TabOrderController.SetTabOrder(Me.RightToolStripPanel, -1)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        Me.TabOrderController.SetTabOrder(Me.LeftToolStripPanel, -1)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(481, 496)
        Me.TabOrderController.SetTabOrder(Me.ContentPanel, -1)
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.uxTransactionDateWarningLabel)
        Me.BackgroundPanel.Controls.Add(Me.ToolStrip)
        Me.BackgroundPanel.Controls.Add(Me.uxNotesLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxNotes)
        Me.BackgroundPanel.Controls.Add(Me.uxDescriptionText)
        Me.BackgroundPanel.Controls.Add(Me.uxAccount)
        Me.BackgroundPanel.Controls.Add(Me.uxAccountType)
        Me.BackgroundPanel.Controls.Add(Me.uxTransactionDate)
        Me.BackgroundPanel.Controls.Add(Me.uxCancelButton)
        Me.BackgroundPanel.Controls.Add(Me.uxDescriptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxACLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxSaveButton)
        Me.BackgroundPanel.Controls.Add(Me.uxACTypeLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxDateLabel)
        Me.BackgroundPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 60)
        Me.BackgroundPanel.Name = "BackgroundPanel"
        Me.BackgroundPanel.Size = New System.Drawing.Size(545, 531)
        Me.BackgroundPanel.TabIndex = 47
        Me.TabOrderController.SetTabOrder(Me.BackgroundPanel, -1)
        '
        'uxTransactionDateWarningLabel
        '
        Me.uxTransactionDateWarningLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxTransactionDateWarningLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTransactionDateWarningLabel.ForeColor = System.Drawing.Color.Crimson
        Me.uxTransactionDateWarningLabel.IgnoreManageReadOnlyState = True
        Me.uxTransactionDateWarningLabel.Location = New System.Drawing.Point(257, 38)
        Me.uxTransactionDateWarningLabel.Name = "uxTransactionDateWarningLabel"
        Me.uxTransactionDateWarningLabel.ParentContainer = Me
        Me.uxTransactionDateWarningLabel.Size = New System.Drawing.Size(262, 22)
        Me.uxTransactionDateWarningLabel.TabIndex = 50
        Me.TabOrderController.SetTabOrder(Me.uxTransactionDateWarningLabel, -1)
        Me.uxTransactionDateWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip
        '
        Me.ToolStrip.AllowMerge = False
        Me.ToolStrip.AutoManageIsDirtyChangedEvent = True
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.IncludeEditButton = False
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.ParentContainer = Me
        Me.ToolStrip.Size = New System.Drawing.Size(545, 25)
        Me.ToolStrip.TabIndex = 49
        Me.TabOrderController.SetTabOrder(Me.ToolStrip, 0)
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "DetailToolStrip1"
        Me.ToolStrip.UseAlternateThemeColors = True
        '
        'TransactionEditBase
        '
        Me.AcceptButton = Me.uxSaveButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowBrokenRulesAlert = False
        Me.AutoShowDeleteConfirmation = False
        Me.AutoShowSaveChangesMessage = False
        Me.ClientSize = New System.Drawing.Size(545, 591)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Controls.Add(Me.FormHeader)
        Me.ErrorProviderBlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProviderIconAlignment = System.Windows.Forms.ErrorIconAlignment.MiddleRight
        Me.FocusControlOnAdd = Me.uxTransactionDate
        Me.FocusControlOnEdit = Me.ToolStrip
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IncludeInFormSaveType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.IncludeInFormInsertUpdateDelete
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TransactionEditBase"
        Me.PrimaryBusinessObject = Me.TransactionBO1
        Me.Text = "Add Transaction"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.BackgroundPanel.ResumeLayout(False)
        Me.BackgroundPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FormHeader As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents uxDateLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxDescriptionLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxACLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxACTypeLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxCancelButton As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents uxSaveButton As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents uxTransactionDate As MicroFour.StrataFrame.UI.Windows.Forms.DateTimePicker
    Friend WithEvents uxAccountType As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents uxDescriptionText As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxNotes As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxNotesLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Protected WithEvents TabOrderController As MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController
    Protected WithEvents BackgroundPanel As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Public WithEvents ToolStrip As MicroFour.StrataFrame.UI.Windows.Forms.MaintenanceFormToolStrip
    Protected Friend WithEvents TransactionBO1 As TransactionBO
    Public WithEvents uxAccount As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuPaste As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents uxTransactionDateWarningLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label

End Class
End Namespace
