Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransactionEditExpenseStd
    Inherits TransactionEditBase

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
        Dim MultiColumnItem3 As MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem()
        Dim MultiColumnItem4 As MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem()
        Dim ListPopulationSettings3 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings()
        Me.uxTaxPercent = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxNetLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessNet = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxCapitalCheckBox = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.uxPrivateNet = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxChequeNoText = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxTotalNet = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTaxCombo = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.uxTaxLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessPercentText = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxGrossLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTaxAmtText = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxBusinessTax = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxPrivateTax = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxInclTaxAmtText = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxTotalTax = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessGross = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessPercentLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxPrivateGross = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTotalGross = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTaxAmtLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxPrivateLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTotalLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTaxTypeLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxInclTaxAmtLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxChequeNoLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.uxTaxPercent)
        Me.BackgroundPanel.Controls.Add(Me.uxNetLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessNet)
        Me.BackgroundPanel.Controls.Add(Me.uxCapitalCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.uxPrivateNet)
        Me.BackgroundPanel.Controls.Add(Me.uxChequeNoText)
        Me.BackgroundPanel.Controls.Add(Me.uxTotalNet)
        Me.BackgroundPanel.Controls.Add(Me.uxTaxCombo)
        Me.BackgroundPanel.Controls.Add(Me.uxTaxLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessPercentText)
        Me.BackgroundPanel.Controls.Add(Me.uxGrossLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxTaxAmtText)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessTax)
        Me.BackgroundPanel.Controls.Add(Me.uxPrivateTax)
        Me.BackgroundPanel.Controls.Add(Me.uxInclTaxAmtText)
        Me.BackgroundPanel.Controls.Add(Me.uxTotalTax)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessGross)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessPercentLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxPrivateGross)
        Me.BackgroundPanel.Controls.Add(Me.uxTotalGross)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxTaxAmtLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxPrivateLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxTotalLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxTaxTypeLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxInclTaxAmtLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxChequeNoLabel)
        Me.BackgroundPanel.Size = New System.Drawing.Size(535, 521)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxChequeNoLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxInclTaxAmtLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxTypeLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTotalLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxPrivateLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxAmtLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTotalGross, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxPrivateGross, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessPercentLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessGross, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTotalTax, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxInclTaxAmtText, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxPrivateTax, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessTax, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxAmtText, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxGrossLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessPercentText, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxCombo, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTotalNet, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxChequeNoText, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxPrivateNet, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxCapitalCheckBox, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessNet, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxNetLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxPercent, 0)
        '
        'uxTaxPercent
        '
        Me.uxTaxPercent.BackColor = System.Drawing.Color.Transparent
        Me.uxTaxPercent.BindingField = "TaxPercent"
        Me.uxTaxPercent.BindingFormat = "0.00%"
        Me.uxTaxPercent.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxTaxPercent.BusinessObject = Me.TransactionBO1
        Me.uxTaxPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxPercent.IgnoreManageReadOnlyState = True
        Me.uxTaxPercent.Location = New System.Drawing.Point(337, 197)
        Me.uxTaxPercent.Name = "uxTaxPercent"
        Me.uxTaxPercent.ParentContainer = Me
        Me.uxTaxPercent.Size = New System.Drawing.Size(40, 22)
        Me.uxTaxPercent.TabIndex = 78
        Me.TabOrderController.SetTabOrder(Me.uxTaxPercent, -1)
        Me.uxTaxPercent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxNetLabel
        '
        Me.uxNetLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxNetLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxNetLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxNetLabel.ForeColor = System.Drawing.Color.Green
        Me.uxNetLabel.IgnoreManageReadOnlyState = True
        Me.uxNetLabel.Location = New System.Drawing.Point(66, 334)
        Me.uxNetLabel.Name = "uxNetLabel"
        Me.uxNetLabel.ParentContainer = Me
        Me.uxNetLabel.Size = New System.Drawing.Size(63, 20)
        Me.uxNetLabel.TabIndex = 71
        Me.TabOrderController.SetTabOrder(Me.uxNetLabel, -1)
        Me.uxNetLabel.Text = "Net"
        Me.uxNetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxBusinessNet
        '
        Me.uxBusinessNet.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessNet.BindingField = "BusinessNet"
        Me.uxBusinessNet.BindingFormat = "#,##0.00"
        Me.uxBusinessNet.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxBusinessNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxBusinessNet.BusinessObject = Me.TransactionBO1
        Me.uxBusinessNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessNet.ForeColor = System.Drawing.Color.Green
        Me.uxBusinessNet.IgnoreManageReadOnlyState = True
        Me.uxBusinessNet.Location = New System.Drawing.Point(225, 334)
        Me.uxBusinessNet.Name = "uxBusinessNet"
        Me.uxBusinessNet.ParentContainer = Me
        Me.uxBusinessNet.Size = New System.Drawing.Size(98, 20)
        Me.uxBusinessNet.TabIndex = 70
        Me.TabOrderController.SetTabOrder(Me.uxBusinessNet, -1)
        Me.uxBusinessNet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxCapitalCheckBox
        '
        Me.uxCapitalCheckBox.AutoSize = True
        Me.uxCapitalCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.uxCapitalCheckBox.BindingField = "Capital"
        Me.uxCapitalCheckBox.BusinessObject = Me.TransactionBO1
        Me.uxCapitalCheckBox.BusinessObjectEvaluated = True
        Me.uxCapitalCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxCapitalCheckBox.Location = New System.Drawing.Point(260, 231)
        Me.uxCapitalCheckBox.Name = "uxCapitalCheckBox"
        Me.uxCapitalCheckBox.ParentContainer = Me
        Me.uxCapitalCheckBox.Size = New System.Drawing.Size(67, 20)
        Me.uxCapitalCheckBox.TabIndex = 77
        Me.TabOrderController.SetTabOrder(Me.uxCapitalCheckBox, 10)
        Me.uxCapitalCheckBox.Text = "Capital"
        Me.uxCapitalCheckBox.UseVisualStyleBackColor = False
        '
        'uxPrivateNet
        '
        Me.uxPrivateNet.BackColor = System.Drawing.Color.Transparent
        Me.uxPrivateNet.BindingField = "PrivateNet"
        Me.uxPrivateNet.BindingFormat = "#,##0.00"
        Me.uxPrivateNet.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxPrivateNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxPrivateNet.BusinessObject = Me.TransactionBO1
        Me.uxPrivateNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPrivateNet.ForeColor = System.Drawing.Color.Green
        Me.uxPrivateNet.IgnoreManageReadOnlyState = True
        Me.uxPrivateNet.Location = New System.Drawing.Point(128, 334)
        Me.uxPrivateNet.Name = "uxPrivateNet"
        Me.uxPrivateNet.ParentContainer = Me
        Me.uxPrivateNet.Size = New System.Drawing.Size(98, 20)
        Me.uxPrivateNet.TabIndex = 69
        Me.TabOrderController.SetTabOrder(Me.uxPrivateNet, -1)
        Me.uxPrivateNet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxChequeNoText
        '
        Me.uxChequeNoText.BindingEditable = True
        Me.uxChequeNoText.BindingField = "ChequeNo"
        Me.uxChequeNoText.BusinessObject = Me.TransactionBO1
        Me.uxChequeNoText.BusinessObjectEvaluated = True
        Me.uxChequeNoText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxChequeNoText.Location = New System.Drawing.Point(130, 166)
        Me.uxChequeNoText.Name = "uxChequeNoText"
        Me.uxChequeNoText.Size = New System.Drawing.Size(167, 22)
        Me.uxChequeNoText.TabIndex = 72
        Me.TabOrderController.SetTabOrder(Me.uxChequeNoText, 5)
        '
        'uxTotalNet
        '
        Me.uxTotalNet.BackColor = System.Drawing.Color.Transparent
        Me.uxTotalNet.BindingField = "TotalNet"
        Me.uxTotalNet.BindingFormat = "#,##0.00"
        Me.uxTotalNet.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxTotalNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxTotalNet.BusinessObject = Me.TransactionBO1
        Me.uxTotalNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTotalNet.ForeColor = System.Drawing.Color.Green
        Me.uxTotalNet.IgnoreManageReadOnlyState = True
        Me.uxTotalNet.Location = New System.Drawing.Point(322, 334)
        Me.uxTotalNet.Name = "uxTotalNet"
        Me.uxTotalNet.ParentContainer = Me
        Me.uxTotalNet.Size = New System.Drawing.Size(98, 20)
        Me.uxTotalNet.TabIndex = 68
        Me.TabOrderController.SetTabOrder(Me.uxTotalNet, -1)
        Me.uxTotalNet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxTaxCombo
        '
        Me.uxTaxCombo.BindingField = "TaxType"
        Me.uxTaxCombo.BusinessObject = Me.TransactionBO1
        Me.uxTaxCombo.BusinessObjectEvaluated = True
        MultiColumnItem3.Name = "TaxType"
        MultiColumnItem4.Name = "ShortName"
        Me.uxTaxCombo.Columns.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem() {MultiColumnItem3, MultiColumnItem4})
        Me.uxTaxCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxTaxCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxCombo.FormattingEnabled = True
        Me.uxTaxCombo.Location = New System.Drawing.Point(260, 196)
        Me.uxTaxCombo.Name = "uxTaxCombo"
        Me.uxTaxCombo.ParentContainer = Me
        ListPopulationSettings3.BusinessObjectType = "TaxBO"
        ListPopulationSettings3.DisplayFieldNames.AddRange(New String() {"TaxType", "ShortName", "TaxPercent"})
        ListPopulationSettings3.DropDownFormatString = ""
        ListPopulationSettings3.FormatString = "{0}"
        ListPopulationSettings3.MethodToExecute = "GetByTaxType"
        ListPopulationSettings3.ValueMember = "TaxType"
        Me.uxTaxCombo.PopulationDataSourceSettings = ListPopulationSettings3
        Me.uxTaxCombo.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.BusinessObjectControl
        Me.uxTaxCombo.Size = New System.Drawing.Size(69, 24)
        Me.uxTaxCombo.TabIndex = 76
        Me.TabOrderController.SetTabOrder(Me.uxTaxCombo, 7)
        '
        'uxTaxLabel
        '
        Me.uxTaxLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxTaxLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxTaxLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.uxTaxLabel.IgnoreManageReadOnlyState = True
        Me.uxTaxLabel.Location = New System.Drawing.Point(66, 315)
        Me.uxTaxLabel.Name = "uxTaxLabel"
        Me.uxTaxLabel.ParentContainer = Me
        Me.uxTaxLabel.Size = New System.Drawing.Size(63, 20)
        Me.uxTaxLabel.TabIndex = 67
        Me.TabOrderController.SetTabOrder(Me.uxTaxLabel, -1)
        Me.uxTaxLabel.Text = "Tax"
        Me.uxTaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxBusinessPercentText
        '
        Me.uxBusinessPercentText.BindingEditable = True
        Me.uxBusinessPercentText.BindingField = "BusinessPercent"
        Me.uxBusinessPercentText.BindingFormat = "0.00%"
        Me.uxBusinessPercentText.BusinessObject = Me.TransactionBO1
        Me.uxBusinessPercentText.BusinessObjectEvaluated = True
        Me.uxBusinessPercentText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessPercentText.Location = New System.Drawing.Point(130, 230)
        Me.uxBusinessPercentText.Name = "uxBusinessPercentText"
        Me.uxBusinessPercentText.Size = New System.Drawing.Size(49, 22)
        Me.uxBusinessPercentText.TabIndex = 75
        Me.TabOrderController.SetTabOrder(Me.uxBusinessPercentText, 9)
        '
        'uxGrossLabel
        '
        Me.uxGrossLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxGrossLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxGrossLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxGrossLabel.ForeColor = System.Drawing.Color.Blue
        Me.uxGrossLabel.IgnoreManageReadOnlyState = True
        Me.uxGrossLabel.Location = New System.Drawing.Point(66, 296)
        Me.uxGrossLabel.Name = "uxGrossLabel"
        Me.uxGrossLabel.ParentContainer = Me
        Me.uxGrossLabel.Size = New System.Drawing.Size(63, 20)
        Me.uxGrossLabel.TabIndex = 66
        Me.TabOrderController.SetTabOrder(Me.uxGrossLabel, -1)
        Me.uxGrossLabel.Text = "GrossLabel"
        Me.uxGrossLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxTaxAmtText
        '
        Me.uxTaxAmtText.BindingEditable = True
        Me.uxTaxAmtText.BindingField = "TaxAmt"
        Me.uxTaxAmtText.BindingFormat = "#,##0.00"
        Me.uxTaxAmtText.BusinessObject = Me.TransactionBO1
        Me.uxTaxAmtText.BusinessObjectEvaluated = True
        Me.uxTaxAmtText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxAmtText.Location = New System.Drawing.Point(435, 196)
        Me.uxTaxAmtText.Name = "uxTaxAmtText"
        Me.uxTaxAmtText.Size = New System.Drawing.Size(84, 22)
        Me.uxTaxAmtText.TabIndex = 74
        Me.TabOrderController.SetTabOrder(Me.uxTaxAmtText, 8)
        '
        'uxBusinessTax
        '
        Me.uxBusinessTax.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessTax.BindingField = "BusinessTaxAmt"
        Me.uxBusinessTax.BindingFormat = "#,##0.00"
        Me.uxBusinessTax.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxBusinessTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxBusinessTax.BusinessObject = Me.TransactionBO1
        Me.uxBusinessTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessTax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.uxBusinessTax.IgnoreManageReadOnlyState = True
        Me.uxBusinessTax.Location = New System.Drawing.Point(225, 315)
        Me.uxBusinessTax.Name = "uxBusinessTax"
        Me.uxBusinessTax.ParentContainer = Me
        Me.uxBusinessTax.Size = New System.Drawing.Size(98, 20)
        Me.uxBusinessTax.TabIndex = 65
        Me.TabOrderController.SetTabOrder(Me.uxBusinessTax, -1)
        Me.uxBusinessTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxPrivateTax
        '
        Me.uxPrivateTax.BackColor = System.Drawing.Color.Transparent
        Me.uxPrivateTax.BindingField = "PrivateTaxAmt"
        Me.uxPrivateTax.BindingFormat = "#,##0.00"
        Me.uxPrivateTax.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxPrivateTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxPrivateTax.BusinessObject = Me.TransactionBO1
        Me.uxPrivateTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPrivateTax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.uxPrivateTax.IgnoreManageReadOnlyState = True
        Me.uxPrivateTax.Location = New System.Drawing.Point(128, 315)
        Me.uxPrivateTax.Name = "uxPrivateTax"
        Me.uxPrivateTax.ParentContainer = Me
        Me.uxPrivateTax.Size = New System.Drawing.Size(98, 20)
        Me.uxPrivateTax.TabIndex = 64
        Me.TabOrderController.SetTabOrder(Me.uxPrivateTax, -1)
        Me.uxPrivateTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxInclTaxAmtText
        '
        Me.uxInclTaxAmtText.BindingEditable = True
        Me.uxInclTaxAmtText.BindingField = "InclTaxAmt"
        Me.uxInclTaxAmtText.BindingFormat = "#,##0.00"
        Me.uxInclTaxAmtText.BusinessObject = Me.TransactionBO1
        Me.uxInclTaxAmtText.BusinessObjectEvaluated = True
        Me.uxInclTaxAmtText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxInclTaxAmtText.Location = New System.Drawing.Point(130, 197)
        Me.uxInclTaxAmtText.Name = "uxInclTaxAmtText"
        Me.uxInclTaxAmtText.Size = New System.Drawing.Size(84, 22)
        Me.uxInclTaxAmtText.TabIndex = 73
        Me.TabOrderController.SetTabOrder(Me.uxInclTaxAmtText, 6)
        '
        'uxTotalTax
        '
        Me.uxTotalTax.BackColor = System.Drawing.Color.Transparent
        Me.uxTotalTax.BindingField = "TaxAmt"
        Me.uxTotalTax.BindingFormat = "#,##0.00"
        Me.uxTotalTax.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxTotalTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxTotalTax.BusinessObject = Me.TransactionBO1
        Me.uxTotalTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTotalTax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.uxTotalTax.IgnoreManageReadOnlyState = True
        Me.uxTotalTax.Location = New System.Drawing.Point(322, 315)
        Me.uxTotalTax.Name = "uxTotalTax"
        Me.uxTotalTax.ParentContainer = Me
        Me.uxTotalTax.Size = New System.Drawing.Size(98, 20)
        Me.uxTotalTax.TabIndex = 63
        Me.TabOrderController.SetTabOrder(Me.uxTotalTax, -1)
        Me.uxTotalTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxBusinessGross
        '
        Me.uxBusinessGross.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessGross.BindingField = "BusinessGross"
        Me.uxBusinessGross.BindingFormat = "#,##0.00"
        Me.uxBusinessGross.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxBusinessGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxBusinessGross.BusinessObject = Me.TransactionBO1
        Me.uxBusinessGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessGross.ForeColor = System.Drawing.Color.Blue
        Me.uxBusinessGross.IgnoreManageReadOnlyState = True
        Me.uxBusinessGross.Location = New System.Drawing.Point(225, 296)
        Me.uxBusinessGross.Name = "uxBusinessGross"
        Me.uxBusinessGross.ParentContainer = Me
        Me.uxBusinessGross.Size = New System.Drawing.Size(98, 20)
        Me.uxBusinessGross.TabIndex = 62
        Me.TabOrderController.SetTabOrder(Me.uxBusinessGross, -1)
        Me.uxBusinessGross.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxBusinessPercentLabel
        '
        Me.uxBusinessPercentLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessPercentLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessPercentLabel.IgnoreManageReadOnlyState = True
        Me.uxBusinessPercentLabel.Location = New System.Drawing.Point(14, 232)
        Me.uxBusinessPercentLabel.Name = "uxBusinessPercentLabel"
        Me.uxBusinessPercentLabel.ParentContainer = Me
        Me.uxBusinessPercentLabel.Size = New System.Drawing.Size(78, 18)
        Me.uxBusinessPercentLabel.TabIndex = 56
        Me.TabOrderController.SetTabOrder(Me.uxBusinessPercentLabel, -1)
        Me.uxBusinessPercentLabel.Text = "Business %"
        '
        'uxPrivateGross
        '
        Me.uxPrivateGross.BackColor = System.Drawing.Color.Transparent
        Me.uxPrivateGross.BindingField = "PrivateGross"
        Me.uxPrivateGross.BindingFormat = "#,##0.00"
        Me.uxPrivateGross.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxPrivateGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxPrivateGross.BusinessObject = Me.TransactionBO1
        Me.uxPrivateGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPrivateGross.ForeColor = System.Drawing.Color.Blue
        Me.uxPrivateGross.IgnoreManageReadOnlyState = True
        Me.uxPrivateGross.Location = New System.Drawing.Point(128, 296)
        Me.uxPrivateGross.Name = "uxPrivateGross"
        Me.uxPrivateGross.ParentContainer = Me
        Me.uxPrivateGross.Size = New System.Drawing.Size(98, 20)
        Me.uxPrivateGross.TabIndex = 61
        Me.TabOrderController.SetTabOrder(Me.uxPrivateGross, -1)
        Me.uxPrivateGross.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxTotalGross
        '
        Me.uxTotalGross.BackColor = System.Drawing.Color.Transparent
        Me.uxTotalGross.BindingField = "InclTaxAmt"
        Me.uxTotalGross.BindingFormat = "#,##0.00"
        Me.uxTotalGross.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxTotalGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxTotalGross.BusinessObject = Me.TransactionBO1
        Me.uxTotalGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTotalGross.ForeColor = System.Drawing.Color.Blue
        Me.uxTotalGross.IgnoreManageReadOnlyState = True
        Me.uxTotalGross.Location = New System.Drawing.Point(322, 296)
        Me.uxTotalGross.Name = "uxTotalGross"
        Me.uxTotalGross.ParentContainer = Me
        Me.uxTotalGross.Size = New System.Drawing.Size(98, 20)
        Me.uxTotalGross.TabIndex = 60
        Me.TabOrderController.SetTabOrder(Me.uxTotalGross, -1)
        Me.uxTotalGross.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxBusinessLabel
        '
        Me.uxBusinessLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxBusinessLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessLabel.ForeColor = System.Drawing.Color.Gray
        Me.uxBusinessLabel.IgnoreManageReadOnlyState = True
        Me.uxBusinessLabel.Location = New System.Drawing.Point(225, 277)
        Me.uxBusinessLabel.Name = "uxBusinessLabel"
        Me.uxBusinessLabel.ParentContainer = Me
        Me.uxBusinessLabel.Size = New System.Drawing.Size(98, 20)
        Me.uxBusinessLabel.TabIndex = 59
        Me.TabOrderController.SetTabOrder(Me.uxBusinessLabel, -1)
        Me.uxBusinessLabel.Text = "Business"
        Me.uxBusinessLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxTaxAmtLabel
        '
        Me.uxTaxAmtLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxTaxAmtLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxAmtLabel.IgnoreManageReadOnlyState = True
        Me.uxTaxAmtLabel.Location = New System.Drawing.Point(379, 198)
        Me.uxTaxAmtLabel.Name = "uxTaxAmtLabel"
        Me.uxTaxAmtLabel.ParentContainer = Me
        Me.uxTaxAmtLabel.Size = New System.Drawing.Size(56, 19)
        Me.uxTaxAmtLabel.TabIndex = 55
        Me.TabOrderController.SetTabOrder(Me.uxTaxAmtLabel, -1)
        Me.uxTaxAmtLabel.Text = "Amount"
        '
        'uxPrivateLabel
        '
        Me.uxPrivateLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxPrivateLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxPrivateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPrivateLabel.ForeColor = System.Drawing.Color.Gray
        Me.uxPrivateLabel.IgnoreManageReadOnlyState = True
        Me.uxPrivateLabel.Location = New System.Drawing.Point(128, 277)
        Me.uxPrivateLabel.Name = "uxPrivateLabel"
        Me.uxPrivateLabel.ParentContainer = Me
        Me.uxPrivateLabel.Size = New System.Drawing.Size(98, 20)
        Me.uxPrivateLabel.TabIndex = 58
        Me.TabOrderController.SetTabOrder(Me.uxPrivateLabel, -1)
        Me.uxPrivateLabel.Text = "Private"
        Me.uxPrivateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxTotalLabel
        '
        Me.uxTotalLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxTotalLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxTotalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTotalLabel.ForeColor = System.Drawing.Color.Gray
        Me.uxTotalLabel.IgnoreManageReadOnlyState = True
        Me.uxTotalLabel.Location = New System.Drawing.Point(322, 277)
        Me.uxTotalLabel.Name = "uxTotalLabel"
        Me.uxTotalLabel.ParentContainer = Me
        Me.uxTotalLabel.Size = New System.Drawing.Size(98, 20)
        Me.uxTotalLabel.TabIndex = 57
        Me.TabOrderController.SetTabOrder(Me.uxTotalLabel, -1)
        Me.uxTotalLabel.Text = "Total"
        Me.uxTotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxTaxTypeLabel
        '
        Me.uxTaxTypeLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxTaxTypeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxTypeLabel.IgnoreManageReadOnlyState = True
        Me.uxTaxTypeLabel.Location = New System.Drawing.Point(226, 198)
        Me.uxTaxTypeLabel.Name = "uxTaxTypeLabel"
        Me.uxTaxTypeLabel.ParentContainer = Me
        Me.uxTaxTypeLabel.Size = New System.Drawing.Size(35, 20)
        Me.uxTaxTypeLabel.TabIndex = 54
        Me.TabOrderController.SetTabOrder(Me.uxTaxTypeLabel, -1)
        Me.uxTaxTypeLabel.Text = "Type"
        '
        'uxInclTaxAmtLabel
        '
        Me.uxInclTaxAmtLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxInclTaxAmtLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxInclTaxAmtLabel.IgnoreManageReadOnlyState = True
        Me.uxInclTaxAmtLabel.Location = New System.Drawing.Point(14, 199)
        Me.uxInclTaxAmtLabel.Name = "uxInclTaxAmtLabel"
        Me.uxInclTaxAmtLabel.ParentContainer = Me
        Me.uxInclTaxAmtLabel.Size = New System.Drawing.Size(110, 18)
        Me.uxInclTaxAmtLabel.TabIndex = 53
        Me.TabOrderController.SetTabOrder(Me.uxInclTaxAmtLabel, -1)
        Me.uxInclTaxAmtLabel.Text = "Incl Tax Amount"
        '
        'uxChequeNoLabel
        '
        Me.uxChequeNoLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxChequeNoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxChequeNoLabel.IgnoreManageReadOnlyState = True
        Me.uxChequeNoLabel.Location = New System.Drawing.Point(14, 169)
        Me.uxChequeNoLabel.Name = "uxChequeNoLabel"
        Me.uxChequeNoLabel.ParentContainer = Me
        Me.uxChequeNoLabel.Size = New System.Drawing.Size(88, 18)
        Me.uxChequeNoLabel.TabIndex = 52
        Me.TabOrderController.SetTabOrder(Me.uxChequeNoLabel, -1)
        Me.uxChequeNoLabel.Text = "Cheque No"
        '
        'TransactionEditExpenseStd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(535, 581)
        Me.Name = "TransactionEditExpenseStd"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.BackgroundPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxTaxPercent As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxNetLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessNet As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxCapitalCheckBox As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents uxPrivateNet As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxChequeNoText As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxTotalNet As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTaxCombo As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents uxTaxLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessPercentText As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxGrossLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTaxAmtText As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxBusinessTax As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxPrivateTax As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxInclTaxAmtText As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxTotalTax As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessGross As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessPercentLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxPrivateGross As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTotalGross As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTaxAmtLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxPrivateLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTotalLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTaxTypeLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxInclTaxAmtLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxChequeNoLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label

End Class
End Namespace
