Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFormButtons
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
        Me.uxButtonPrint = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonPreview = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonExit = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonEdit = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonDelete = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonAdd = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'uxButtonPrint
        '
        Me.uxButtonPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.uxButtonPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonPrint.Location = New System.Drawing.Point(403, 0)
        Me.uxButtonPrint.Name = "uxButtonPrint"
        Me.uxButtonPrint.ParentContainer = Nothing
        Me.uxButtonPrint.Size = New System.Drawing.Size(75, 37)
        Me.uxButtonPrint.TabIndex = 6
        Me.uxButtonPrint.Text = "&Print"
        '
        'uxButtonPreview
        '
        Me.uxButtonPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.uxButtonPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonPreview.Location = New System.Drawing.Point(322, 0)
        Me.uxButtonPreview.Name = "uxButtonPreview"
        Me.uxButtonPreview.ParentContainer = Nothing
        Me.uxButtonPreview.Size = New System.Drawing.Size(75, 37)
        Me.uxButtonPreview.TabIndex = 7
        Me.uxButtonPreview.Text = "P&review"
        '
        'uxButtonExit
        '
        Me.uxButtonExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonExit.Location = New System.Drawing.Point(666, 0)
        Me.uxButtonExit.Name = "uxButtonExit"
        Me.uxButtonExit.ParentContainer = Nothing
        Me.uxButtonExit.Size = New System.Drawing.Size(114, 37)
        Me.uxButtonExit.TabIndex = 10
        Me.uxButtonExit.Text = "E&xit"
        '
        'uxButtonEdit
        '
        Me.uxButtonEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.uxButtonEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonEdit.Location = New System.Drawing.Point(281, 0)
        Me.uxButtonEdit.Name = "uxButtonEdit"
        Me.uxButtonEdit.ParentContainer = Nothing
        Me.uxButtonEdit.Size = New System.Drawing.Size(75, 37)
        Me.uxButtonEdit.TabIndex = 8
        Me.uxButtonEdit.Text = "Edit"
        '
        'uxButtonDelete
        '
        Me.uxButtonDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.uxButtonDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonDelete.Location = New System.Drawing.Point(445, 0)
        Me.uxButtonDelete.Name = "uxButtonDelete"
        Me.uxButtonDelete.ParentContainer = Nothing
        Me.uxButtonDelete.Size = New System.Drawing.Size(75, 37)
        Me.uxButtonDelete.TabIndex = 9
        Me.uxButtonDelete.Text = "Delete"
        '
        'uxButtonAdd
        '
        Me.uxButtonAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.uxButtonAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonAdd.Location = New System.Drawing.Point(363, 0)
        Me.uxButtonAdd.Name = "uxButtonAdd"
        Me.uxButtonAdd.ParentContainer = Nothing
        Me.uxButtonAdd.Size = New System.Drawing.Size(75, 37)
        Me.uxButtonAdd.TabIndex = 11
        Me.uxButtonAdd.Text = "Add"
        '
        'MainFormButtons
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.uxButtonAdd)
        Me.Controls.Add(Me.uxButtonPrint)
        Me.Controls.Add(Me.uxButtonPreview)
        Me.Controls.Add(Me.uxButtonExit)
        Me.Controls.Add(Me.uxButtonEdit)
        Me.Controls.Add(Me.uxButtonDelete)
        Me.Name = "MainFormButtons"
        Me.Size = New System.Drawing.Size(800, 39)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents uxButtonPrint As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonPreview As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonExit As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonEdit As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonDelete As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonAdd As MicroFour.StrataFrame.UI.Windows.Forms.Button

End Class
End Namespace
