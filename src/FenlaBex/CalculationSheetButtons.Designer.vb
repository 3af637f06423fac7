Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalculationSheetButtons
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
        Me.uxButtonRefresh = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonUndo = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonPrint = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonOk = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.uxButtonCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'uxButtonRefresh
        '
        Me.uxButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uxButtonRefresh.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonRefresh.Location = New System.Drawing.Point(3, 3)
        Me.uxButtonRefresh.Name = "uxButtonRefresh"
        Me.uxButtonRefresh.ParentContainer = Nothing
        Me.uxButtonRefresh.Size = New System.Drawing.Size(75, 34)
        Me.uxButtonRefresh.TabIndex = 0
        Me.uxButtonRefresh.Text = "&Refresh"
        '
        'uxButtonUndo
        '
        Me.uxButtonUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uxButtonUndo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonUndo.Location = New System.Drawing.Point(84, 3)
        Me.uxButtonUndo.Name = "uxButtonUndo"
        Me.uxButtonUndo.ParentContainer = Nothing
        Me.uxButtonUndo.Size = New System.Drawing.Size(75, 34)
        Me.uxButtonUndo.TabIndex = 1
        Me.uxButtonUndo.Text = "&Undo"
        '
        'uxButtonPrint
        '
        Me.uxButtonPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uxButtonPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonPrint.Location = New System.Drawing.Point(165, 3)
        Me.uxButtonPrint.Name = "uxButtonPrint"
        Me.uxButtonPrint.ParentContainer = Nothing
        Me.uxButtonPrint.Size = New System.Drawing.Size(75, 34)
        Me.uxButtonPrint.TabIndex = 2
        Me.uxButtonPrint.Text = "&Print"
        '
        'uxButtonOk
        '
        Me.uxButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonOk.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonOk.Location = New System.Drawing.Point(411, 3)
        Me.uxButtonOk.Name = "uxButtonOk"
        Me.uxButtonOk.ParentContainer = Nothing
        Me.uxButtonOk.Size = New System.Drawing.Size(75, 34)
        Me.uxButtonOk.TabIndex = 3
        Me.uxButtonOk.Text = "&Ok"
        '
        'uxButtonCancel
        '
        Me.uxButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxButtonCancel.Location = New System.Drawing.Point(492, 3)
        Me.uxButtonCancel.Name = "uxButtonCancel"
        Me.uxButtonCancel.ParentContainer = Nothing
        Me.uxButtonCancel.Size = New System.Drawing.Size(75, 34)
        Me.uxButtonCancel.TabIndex = 4
        Me.uxButtonCancel.Text = "Cancel"
        '
        'CalculationSheetButtons
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.uxButtonRefresh)
        Me.Controls.Add(Me.uxButtonUndo)
        Me.Controls.Add(Me.uxButtonPrint)
        Me.Controls.Add(Me.uxButtonOk)
        Me.Controls.Add(Me.uxButtonCancel)
        Me.Name = "CalculationSheetButtons"
        Me.Size = New System.Drawing.Size(570, 40)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents uxButtonRefresh As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonUndo As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonPrint As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonOk As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Public WithEvents uxButtonCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button

End Class
End Namespace
