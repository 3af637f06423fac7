Namespace FenlaBex.Reporting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportPreviewForm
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
        Me.uxToolStrip = New System.Windows.Forms.ToolStrip()
        Me.uxPrintButton = New System.Windows.Forms.ToolStripButton()
        Me.uxCloseButton = New System.Windows.Forms.ToolStripButton()
        Me.uxPageCount = New System.Windows.Forms.ToolStripLabel()
        Me.uxPages = New System.Windows.Forms.Panel()
        Me.uxToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxToolStrip
        '
        Me.uxToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.uxToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxPrintButton, Me.uxCloseButton, Me.uxPageCount})
        Me.uxToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.uxToolStrip.Name = "uxToolStrip"
        Me.uxToolStrip.Size = New System.Drawing.Size(704, 25)
        Me.uxToolStrip.TabIndex = 0
        '
        'uxPrintButton
        '
        Me.uxPrintButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.uxPrintButton.Name = "uxPrintButton"
        Me.uxPrintButton.Text = "&Print"
        '
        'uxCloseButton
        '
        Me.uxCloseButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.uxCloseButton.Name = "uxCloseButton"
        Me.uxCloseButton.Text = "&Close"
        '
        'uxPageCount
        '
        Me.uxPageCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.uxPageCount.Name = "uxPageCount"
        '
        'uxPages
        '
        Me.uxPages.AutoScroll = True
        Me.uxPages.BackColor = System.Drawing.Color.DarkGray
        Me.uxPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxPages.Location = New System.Drawing.Point(0, 25)
        Me.uxPages.Name = "uxPages"
        Me.uxPages.Size = New System.Drawing.Size(704, 696)
        Me.uxPages.TabIndex = 1
        '
        'ReportPreviewForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(704, 721)
        Me.Controls.Add(Me.uxPages)
        Me.Controls.Add(Me.uxToolStrip)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "ReportPreviewForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Preview"
        Me.uxToolStrip.ResumeLayout(False)
        Me.uxToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents uxToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents uxPrintButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxCloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxPageCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents uxPages As System.Windows.Forms.Panel

End Class
End Namespace
