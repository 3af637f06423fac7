Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class TransactionFilter
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Me.uxFilterFromLabel = New System.Windows.Forms.Label()
        Me.uxFilterToLabel = New System.Windows.Forms.Label()
        Me.uxFilterTo = New FenlaBex.TextBoxDateWithNull()
        Me.uxFilterFrom = New FenlaBex.TextBoxDateWithNull()
        Me.SearchButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'uxFilterFromLabel
        '
        Me.uxFilterFromLabel.AutoSize = True
        Me.uxFilterFromLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxFilterFromLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxFilterFromLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxFilterFromLabel.Location = New System.Drawing.Point(4, 5)
        Me.uxFilterFromLabel.Name = "uxFilterFromLabel"
        Me.uxFilterFromLabel.Size = New System.Drawing.Size(75, 16)
        Me.uxFilterFromLabel.TabIndex = 48
        Me.uxFilterFromLabel.Text = "From Date:"
        Me.uxFilterFromLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxFilterToLabel
        '
        Me.uxFilterToLabel.AutoSize = True
        Me.uxFilterToLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxFilterToLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxFilterToLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxFilterToLabel.Location = New System.Drawing.Point(184, 5)
        Me.uxFilterToLabel.Name = "uxFilterToLabel"
        Me.uxFilterToLabel.Size = New System.Drawing.Size(19, 16)
        Me.uxFilterToLabel.TabIndex = 49
        Me.uxFilterToLabel.Text = "To:"
        Me.uxFilterToLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxFilterTo
        '
        Me.uxFilterTo.BindingEditable = True
        Me.uxFilterTo.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
        Me.uxFilterTo.BusinessObjectEvaluated = True
        Me.uxFilterTo.IgnoreManageReadOnlyState = True
        Me.uxFilterTo.Location = New System.Drawing.Point(205, 3)
        Me.uxFilterTo.Name = "uxFilterTo"
        Me.uxFilterTo.Size = New System.Drawing.Size(100, 20)
        Me.uxFilterTo.TabIndex = 51
        Me.uxFilterTo.Text = Nothing
        '
        'uxFilterFrom
        '
        Me.uxFilterFrom.BindingEditable = True
        Me.uxFilterFrom.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
        Me.uxFilterFrom.BusinessObjectEvaluated = True
        Me.uxFilterFrom.IgnoreManageReadOnlyState = True
        Me.uxFilterFrom.Location = New System.Drawing.Point(80, 3)
        Me.uxFilterFrom.Name = "uxFilterFrom"
        Me.uxFilterFrom.Size = New System.Drawing.Size(100, 20)
        Me.uxFilterFrom.TabIndex = 50
        Me.uxFilterFrom.Text = Nothing
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(355, 3)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.ParentContainer = Nothing
        Me.SearchButton.Size = New System.Drawing.Size(75, 23)
        Me.SearchButton.TabIndex = 52
        Me.SearchButton.Text = "&Search"
        '
        'TransactionFilter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.uxFilterTo)
        Me.Controls.Add(Me.uxFilterFrom)
        Me.Controls.Add(Me.uxFilterToLabel)
        Me.Controls.Add(Me.uxFilterFromLabel)
        Me.Name = "TransactionFilter"
        Me.Size = New System.Drawing.Size(440, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
  Friend WithEvents uxFilterFromLabel As System.Windows.Forms.Label
  Friend WithEvents uxFilterToLabel As System.Windows.Forms.Label
  Public WithEvents uxFilterFrom As FenlaBex.TextBoxDateWithNull
  Public WithEvents uxFilterTo As FenlaBex.TextBoxDateWithNull
  Friend WithEvents SearchButton As MicroFour.StrataFrame.UI.Windows.Forms.Button

End Class
End Namespace
