Namespace Licensing

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class LicenseActivationDialog
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.uxIntroLabel = New System.Windows.Forms.Label
            Me.uxLicenseKeyLabel = New System.Windows.Forms.Label
            Me.uxLicenseKey = New System.Windows.Forms.TextBox
            Me.uxMachineCodeLabel = New System.Windows.Forms.Label
            Me.uxMachineCode = New System.Windows.Forms.TextBox
            Me.uxStatus = New System.Windows.Forms.Label
            Me.uxPurchaseLink = New System.Windows.Forms.LinkLabel
            Me.uxActivateButton = New System.Windows.Forms.Button
            Me.uxCancelButton = New System.Windows.Forms.Button
            Me.SuspendLayout()
            '
            'uxIntroLabel
            '
            Me.uxIntroLabel.Location = New System.Drawing.Point(12, 12)
            Me.uxIntroLabel.Name = "uxIntroLabel"
            Me.uxIntroLabel.Size = New System.Drawing.Size(396, 36)
            Me.uxIntroLabel.Text = "Type your licence key and press Activate."
            '
            'uxLicenseKeyLabel
            '
            Me.uxLicenseKeyLabel.AutoSize = True
            Me.uxLicenseKeyLabel.Location = New System.Drawing.Point(12, 58)
            Me.uxLicenseKeyLabel.Name = "uxLicenseKeyLabel"
            Me.uxLicenseKeyLabel.Text = "Licence key:"
            '
            'uxLicenseKey
            '
            Me.uxLicenseKey.Location = New System.Drawing.Point(110, 55)
            Me.uxLicenseKey.Name = "uxLicenseKey"
            Me.uxLicenseKey.Size = New System.Drawing.Size(298, 20)
            Me.uxLicenseKey.TabIndex = 0
            '
            'uxMachineCodeLabel
            '
            Me.uxMachineCodeLabel.AutoSize = True
            Me.uxMachineCodeLabel.Location = New System.Drawing.Point(12, 88)
            Me.uxMachineCodeLabel.Name = "uxMachineCodeLabel"
            Me.uxMachineCodeLabel.Text = "Machine code:"
            '
            'uxMachineCode
            '
            Me.uxMachineCode.Location = New System.Drawing.Point(110, 85)
            Me.uxMachineCode.Name = "uxMachineCode"
            Me.uxMachineCode.ReadOnly = True
            Me.uxMachineCode.Size = New System.Drawing.Size(298, 20)
            Me.uxMachineCode.TabStop = False
            '
            'uxStatus
            '
            Me.uxStatus.ForeColor = System.Drawing.Color.DarkRed
            Me.uxStatus.Location = New System.Drawing.Point(12, 115)
            Me.uxStatus.Name = "uxStatus"
            Me.uxStatus.Size = New System.Drawing.Size(396, 40)
            '
            'uxPurchaseLink
            '
            Me.uxPurchaseLink.AutoSize = True
            Me.uxPurchaseLink.Location = New System.Drawing.Point(12, 170)
            Me.uxPurchaseLink.Name = "uxPurchaseLink"
            Me.uxPurchaseLink.TabStop = True
            Me.uxPurchaseLink.Text = "Purchase or upgrade a licence"
            Me.uxPurchaseLink.Visible = False
            '
            'uxActivateButton
            '
            Me.uxActivateButton.Location = New System.Drawing.Point(252, 165)
            Me.uxActivateButton.Name = "uxActivateButton"
            Me.uxActivateButton.Size = New System.Drawing.Size(75, 23)
            Me.uxActivateButton.TabIndex = 1
            Me.uxActivateButton.Text = "&Activate"
            '
            'uxCancelButton
            '
            Me.uxCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.uxCancelButton.Location = New System.Drawing.Point(333, 165)
            Me.uxCancelButton.Name = "uxCancelButton"
            Me.uxCancelButton.Size = New System.Drawing.Size(75, 23)
            Me.uxCancelButton.TabIndex = 2
            Me.uxCancelButton.Text = "Cancel"
            '
            'LicenseActivationDialog
            '
            Me.AcceptButton = Me.uxActivateButton
            Me.CancelButton = Me.uxCancelButton
            Me.ClientSize = New System.Drawing.Size(420, 200)
            Me.Controls.Add(Me.uxIntroLabel)
            Me.Controls.Add(Me.uxLicenseKeyLabel)
            Me.Controls.Add(Me.uxLicenseKey)
            Me.Controls.Add(Me.uxMachineCodeLabel)
            Me.Controls.Add(Me.uxMachineCode)
            Me.Controls.Add(Me.uxStatus)
            Me.Controls.Add(Me.uxPurchaseLink)
            Me.Controls.Add(Me.uxActivateButton)
            Me.Controls.Add(Me.uxCancelButton)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "LicenseActivationDialog"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Licence Activation"
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        Friend WithEvents uxIntroLabel As System.Windows.Forms.Label
        Friend WithEvents uxLicenseKeyLabel As System.Windows.Forms.Label
        Friend WithEvents uxLicenseKey As System.Windows.Forms.TextBox
        Friend WithEvents uxMachineCodeLabel As System.Windows.Forms.Label
        Friend WithEvents uxMachineCode As System.Windows.Forms.TextBox
        Friend WithEvents uxStatus As System.Windows.Forms.Label
        Friend WithEvents uxPurchaseLink As System.Windows.Forms.LinkLabel
        Friend WithEvents uxActivateButton As System.Windows.Forms.Button
        Friend WithEvents uxCancelButton As System.Windows.Forms.Button

    End Class

End Namespace
