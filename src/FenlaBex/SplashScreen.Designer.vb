Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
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
        Me.uxSplashImage = New System.Windows.Forms.PictureBox()
        Me.uxApplicationTitle = New System.Windows.Forms.Label()
        Me.uxVersion = New System.Windows.Forms.Label()
        Me.uxCopyright = New System.Windows.Forms.Label()
        CType(Me.uxSplashImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uxSplashImage
        '
        Me.uxSplashImage.BackColor = System.Drawing.Color.Transparent
        Me.uxSplashImage.Image = Global.My.Resources.FenlaBexResource.FenlaBexSplash
        Me.uxSplashImage.Location = New System.Drawing.Point(12, 12)
        Me.uxSplashImage.Name = "uxSplashImage"
        Me.uxSplashImage.Size = New System.Drawing.Size(107, 64)
        Me.uxSplashImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.uxSplashImage.TabIndex = 0
        Me.uxSplashImage.TabStop = False
        '
        'uxApplicationTitle
        '
        Me.uxApplicationTitle.BackColor = System.Drawing.Color.Transparent
        Me.uxApplicationTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxApplicationTitle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.uxApplicationTitle.Location = New System.Drawing.Point(130, 20)
        Me.uxApplicationTitle.Name = "uxApplicationTitle"
        Me.uxApplicationTitle.Size = New System.Drawing.Size(250, 34)
        Me.uxApplicationTitle.TabIndex = 1
        Me.uxApplicationTitle.Text = "FenlaBex"
        '
        'uxVersion
        '
        Me.uxVersion.BackColor = System.Drawing.Color.Transparent
        Me.uxVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxVersion.Location = New System.Drawing.Point(132, 56)
        Me.uxVersion.Name = "uxVersion"
        Me.uxVersion.Size = New System.Drawing.Size(248, 18)
        Me.uxVersion.TabIndex = 2
        Me.uxVersion.Text = "Version"
        '
        'uxCopyright
        '
        Me.uxCopyright.BackColor = System.Drawing.Color.Transparent
        Me.uxCopyright.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxCopyright.ForeColor = System.Drawing.Color.Gray
        Me.uxCopyright.Location = New System.Drawing.Point(12, 92)
        Me.uxCopyright.Name = "uxCopyright"
        Me.uxCopyright.Size = New System.Drawing.Size(368, 18)
        Me.uxCopyright.TabIndex = 3
        Me.uxCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SplashScreen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(392, 120)
        Me.ControlBox = False
        Me.Controls.Add(Me.uxCopyright)
        Me.Controls.Add(Me.uxVersion)
        Me.Controls.Add(Me.uxApplicationTitle)
        Me.Controls.Add(Me.uxSplashImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.uxSplashImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents uxSplashImage As System.Windows.Forms.PictureBox
    Friend WithEvents uxApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents uxVersion As System.Windows.Forms.Label
    Friend WithEvents uxCopyright As System.Windows.Forms.Label

End Class
End Namespace
