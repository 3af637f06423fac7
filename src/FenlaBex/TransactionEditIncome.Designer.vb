Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransactionEditIncome
    Inherits FenlaBex.TransactionEditBase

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
        Dim MultiColumnItem1 As MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem()
        Dim MultiColumnItem2 As MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem()
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings()
        Me.uxExportCheckBox = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.uxAmtCollectedText = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxAmtCollectedLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTaxTypeLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTaxPercent = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxNetLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessNet = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTaxLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxGrossLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessTax = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessGross = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxBusinessLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTaxCombo = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.uxTaxCombo)
        Me.BackgroundPanel.Controls.Add(Me.uxTaxPercent)
        Me.BackgroundPanel.Controls.Add(Me.uxTaxTypeLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxExportCheckBox)
        Me.BackgroundPanel.Controls.Add(Me.uxAmtCollectedText)
        Me.BackgroundPanel.Controls.Add(Me.uxAmtCollectedLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessNet)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessGross)
        Me.BackgroundPanel.Controls.Add(Me.uxBusinessTax)
        Me.BackgroundPanel.Controls.Add(Me.uxGrossLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxTaxLabel)
        Me.BackgroundPanel.Controls.Add(Me.uxNetLabel)
        Me.BackgroundPanel.Size = New System.Drawing.Size(518, 521)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxAccount, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxNetLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxGrossLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessTax, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessGross, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxBusinessNet, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxAmtCollectedLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxAmtCollectedText, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxExportCheckBox, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxTypeLabel, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxPercent, 0)
        Me.BackgroundPanel.Controls.SetChildIndex(Me.uxTaxCombo, 0)
        '
        'uxExportCheckBox
        '
        Me.uxExportCheckBox.AutoSize = True
        Me.uxExportCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.uxExportCheckBox.BindingField = "ExportFlag"
        Me.uxExportCheckBox.BusinessObject = Me.TransactionBO1
        Me.uxExportCheckBox.BusinessObjectEvaluated = True
        Me.uxExportCheckBox.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxExportCheckBox.Location = New System.Drawing.Point(130, 222)
        Me.uxExportCheckBox.Name = "uxExportCheckBox"
        Me.uxExportCheckBox.ParentContainer = Me
        Me.uxExportCheckBox.Size = New System.Drawing.Size(65, 20)
        Me.uxExportCheckBox.TabIndex = 54
        Me.TabOrderController.SetTabOrder(Me.uxExportCheckBox, 7.0R)
        Me.uxExportCheckBox.Text = "ExportFlag"
        Me.uxExportCheckBox.UseVisualStyleBackColor = False
        '
        'uxAmtCollectedText
        '
        Me.uxAmtCollectedText.BindingEditable = True
        Me.uxAmtCollectedText.BindingField = "Total"
        Me.uxAmtCollectedText.BindingFormat = ""
        Me.uxAmtCollectedText.BusinessObject = Me.TransactionBO1
        Me.uxAmtCollectedText.BusinessObjectEvaluated = True
        Me.uxAmtCollectedText.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxAmtCollectedText.Location = New System.Drawing.Point(131, 183)
        Me.uxAmtCollectedText.Name = "uxAmtCollectedText"
        Me.uxAmtCollectedText.Size = New System.Drawing.Size(71, 22)
        Me.uxAmtCollectedText.TabIndex = 52
        Me.TabOrderController.SetTabOrder(Me.uxAmtCollectedText, 5.0R)
        '
        'uxAmtCollectedLabel
        '
        Me.uxAmtCollectedLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxAmtCollectedLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxAmtCollectedLabel.IgnoreManageReadOnlyState = True
        Me.uxAmtCollectedLabel.Location = New System.Drawing.Point(15, 185)
        Me.uxAmtCollectedLabel.Name = "uxAmtCollectedLabel"
        Me.uxAmtCollectedLabel.ParentContainer = Me
        Me.uxAmtCollectedLabel.Size = New System.Drawing.Size(98, 18)
        Me.uxAmtCollectedLabel.TabIndex = 50
        Me.TabOrderController.SetTabOrder(Me.uxAmtCollectedLabel, -1.0R)
        Me.uxAmtCollectedLabel.Text = "Amount Collected"
        '
        'uxTaxTypeLabel
        '
        Me.uxTaxTypeLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxTaxTypeLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxTypeLabel.IgnoreManageReadOnlyState = True
        Me.uxTaxTypeLabel.Location = New System.Drawing.Point(235, 185)
        Me.uxTaxTypeLabel.Name = "uxTaxTypeLabel"
        Me.uxTaxTypeLabel.ParentContainer = Me
        Me.uxTaxTypeLabel.Size = New System.Drawing.Size(32, 18)
        Me.uxTaxTypeLabel.TabIndex = 55
        Me.TabOrderController.SetTabOrder(Me.uxTaxTypeLabel, -1.0R)
        Me.uxTaxTypeLabel.Text = "GST"
        '
        'uxTaxPercent
        '
        Me.uxTaxPercent.BackColor = System.Drawing.Color.Transparent
        Me.uxTaxPercent.BindingField = "TaxPercentageAmount"
        Me.uxTaxPercent.BindingFormat = "n"
        Me.uxTaxPercent.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxTaxPercent.BusinessObject = Me.TransactionBO1
        Me.uxTaxPercent.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxPercent.IgnoreManageReadOnlyState = True
        Me.uxTaxPercent.Location = New System.Drawing.Point(348, 182)
        Me.uxTaxPercent.Name = "uxTaxPercent"
        Me.uxTaxPercent.ParentContainer = Me
        Me.uxTaxPercent.Size = New System.Drawing.Size(45, 24)
        Me.uxTaxPercent.TabIndex = 56
        Me.TabOrderController.SetTabOrder(Me.uxTaxPercent, -1.0R)
        Me.uxTaxPercent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxNetLabel
        '
        Me.uxNetLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxNetLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxNetLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxNetLabel.ForeColor = System.Drawing.Color.Green
        Me.uxNetLabel.IgnoreManageReadOnlyState = True
        Me.uxNetLabel.Location = New System.Drawing.Point(146, 316)
        Me.uxNetLabel.Name = "uxNetLabel"
        Me.uxNetLabel.ParentContainer = Me
        Me.uxNetLabel.Size = New System.Drawing.Size(63, 20)
        Me.uxNetLabel.TabIndex = 63
        Me.TabOrderController.SetTabOrder(Me.uxNetLabel, -1.0R)
        Me.uxNetLabel.Text = "Net"
        Me.uxNetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxBusinessNet
        '
        Me.uxBusinessNet.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessNet.BindingField = "Net"
        Me.uxBusinessNet.BindingFormat = "C2"
        Me.uxBusinessNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxBusinessNet.BusinessObject = Me.TransactionBO1
        Me.uxBusinessNet.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessNet.IgnoreManageReadOnlyState = True
        Me.uxBusinessNet.Location = New System.Drawing.Point(208, 316)
        Me.uxBusinessNet.Name = "uxBusinessNet"
        Me.uxBusinessNet.ParentContainer = Me
        Me.uxBusinessNet.Size = New System.Drawing.Size(98, 20)
        Me.uxBusinessNet.TabIndex = 62
        Me.TabOrderController.SetTabOrder(Me.uxBusinessNet, -1.0R)
        Me.uxBusinessNet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxTaxLabel
        '
        Me.uxTaxLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxTaxLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxTaxLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.uxTaxLabel.IgnoreManageReadOnlyState = True
        Me.uxTaxLabel.Location = New System.Drawing.Point(146, 297)
        Me.uxTaxLabel.Name = "uxTaxLabel"
        Me.uxTaxLabel.ParentContainer = Me
        Me.uxTaxLabel.Size = New System.Drawing.Size(63, 20)
        Me.uxTaxLabel.TabIndex = 61
        Me.TabOrderController.SetTabOrder(Me.uxTaxLabel, -1.0R)
        Me.uxTaxLabel.Text = "GST"
        Me.uxTaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxGrossLabel
        '
        Me.uxGrossLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxGrossLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxGrossLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxGrossLabel.ForeColor = System.Drawing.Color.Blue
        Me.uxGrossLabel.IgnoreManageReadOnlyState = True
        Me.uxGrossLabel.Location = New System.Drawing.Point(146, 278)
        Me.uxGrossLabel.Name = "uxGrossLabel"
        Me.uxGrossLabel.ParentContainer = Me
        Me.uxGrossLabel.Size = New System.Drawing.Size(63, 20)
        Me.uxGrossLabel.TabIndex = 60
        Me.TabOrderController.SetTabOrder(Me.uxGrossLabel, -1.0R)
        Me.uxGrossLabel.Text = "Gross"
        Me.uxGrossLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxBusinessTax
        '
        Me.uxBusinessTax.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessTax.BindingField = "Tax"
        Me.uxBusinessTax.BindingFormat = "C2"
        Me.uxBusinessTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxBusinessTax.BusinessObject = Me.TransactionBO1
        Me.uxBusinessTax.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessTax.IgnoreManageReadOnlyState = True
        Me.uxBusinessTax.Location = New System.Drawing.Point(208, 297)
        Me.uxBusinessTax.Name = "uxBusinessTax"
        Me.uxBusinessTax.ParentContainer = Me
        Me.uxBusinessTax.Size = New System.Drawing.Size(98, 20)
        Me.uxBusinessTax.TabIndex = 59
        Me.TabOrderController.SetTabOrder(Me.uxBusinessTax, -1.0R)
        Me.uxBusinessTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxBusinessGross
        '
        Me.uxBusinessGross.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessGross.BindingField = "Total"
        Me.uxBusinessGross.BindingFormat = "C2"
        Me.uxBusinessGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxBusinessGross.BusinessObject = Me.TransactionBO1
        Me.uxBusinessGross.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessGross.IgnoreManageReadOnlyState = True
        Me.uxBusinessGross.Location = New System.Drawing.Point(208, 278)
        Me.uxBusinessGross.Name = "uxBusinessGross"
        Me.uxBusinessGross.ParentContainer = Me
        Me.uxBusinessGross.Size = New System.Drawing.Size(98, 20)
        Me.uxBusinessGross.TabIndex = 58
        Me.TabOrderController.SetTabOrder(Me.uxBusinessGross, -1.0R)
        Me.uxBusinessGross.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxBusinessLabel
        '
        Me.uxBusinessLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxBusinessLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxBusinessLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxBusinessLabel.IgnoreManageReadOnlyState = True
        Me.uxBusinessLabel.Location = New System.Drawing.Point(208, 258)
        Me.uxBusinessLabel.Name = "uxBusinessLabel"
        Me.uxBusinessLabel.ParentContainer = Me
        Me.uxBusinessLabel.Size = New System.Drawing.Size(98, 21)
        Me.uxBusinessLabel.TabIndex = 57
        Me.TabOrderController.SetTabOrder(Me.uxBusinessLabel, -1.0R)
        Me.uxBusinessLabel.Text = "Business"
        Me.uxBusinessLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxTaxCombo
        '
        Me.uxTaxCombo.BindingField = "TaxTypeName"
        Me.uxTaxCombo.BusinessObject = Me.TransactionBO1
        Me.uxTaxCombo.BusinessObjectEvaluated = True
        MultiColumnItem1.Name = "TaxTypeName"
        MultiColumnItem2.Name = "Code"
        Me.uxTaxCombo.Columns.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.MultiColumnItem() {MultiColumnItem1, MultiColumnItem2})
        Me.uxTaxCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxTaxCombo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTaxCombo.FormattingEnabled = True
        Me.uxTaxCombo.Location = New System.Drawing.Point(273, 182)
        Me.uxTaxCombo.Name = "uxTaxCombo"
        Me.uxTaxCombo.ParentContainer = Me
        ListPopulationSettings1.BusinessObjectType = "GstTaxTypes"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"TaxTypeName", "Code", "TaxPercentageAmount"})
        ListPopulationSettings1.DropDownFormatString = ""
        ListPopulationSettings1.FormatString = "0.00"
        ListPopulationSettings1.MethodToExecute = "LoadGstTaxTypesList"
        ListPopulationSettings1.ValueMember = "TaxTypeName"
        Me.uxTaxCombo.PopulationDataSourceSettings = ListPopulationSettings1
        Me.uxTaxCombo.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.DataSourcePowered
        Me.uxTaxCombo.Size = New System.Drawing.Size(69, 24)
        Me.uxTaxCombo.TabIndex = 77
        Me.TabOrderController.SetTabOrder(Me.uxTaxCombo, 6.0R)
        '
        'TransactionEditIncome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(518, 581)
        Me.ErrorProviderRequiredFieldDesc = "ExportFlag"
        Me.Name = "TransactionEditIncome"
        Me.Controls.SetChildIndex(Me.BackgroundPanel, 0)
        Me.BackgroundPanel.ResumeLayout(False)
        Me.BackgroundPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxExportCheckBox As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents uxAmtCollectedText As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxAmtCollectedLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTaxTypeLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTaxPercent As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxNetLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessNet As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTaxLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxGrossLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessTax As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessGross As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxBusinessLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTaxCombo As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
