Option Explicit On
Option Strict On 

Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaintenanceGridButtons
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
        Me.uxCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.OkButton = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'uxCancel
        '
        Me.uxCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.uxCancel.Location = New System.Drawing.Point(254, 3)
        Me.uxCancel.Name = "uxCancel"
        Me.uxCancel.ParentContainer = Nothing
        Me.uxCancel.Size = New System.Drawing.Size(98, 34)
        Me.uxCancel.TabIndex = 33
        Me.uxCancel.Text = "Cancel"
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(137, 3)
        Me.OkButton.Name = "uxOk"
        Me.OkButton.ParentContainer = Nothing
        Me.OkButton.Size = New System.Drawing.Size(98, 34)
        Me.OkButton.TabIndex = 32
        Me.OkButton.Text = "Ok"
        '
        'MaintenanceGridButtons
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.uxCancel)
        Me.Controls.Add(Me.OkButton)
        Me.Name = "MaintenanceGridButtons"
        Me.Size = New System.Drawing.Size(489, 40)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents uxCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents OkButton As MicroFour.StrataFrame.UI.Windows.Forms.Button

End Class
End Namespace
