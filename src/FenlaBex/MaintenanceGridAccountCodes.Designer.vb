Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaintenanceGridAccountCodes
    Inherits FenlaBex.MaintenanceGridBase
    Friend WithEvents AccountBO1 As FenlaBex.Business.AccountBO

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
        Dim uxGrid_Design As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaintenanceGridAccountCodes))
        Me.AccountBO1 = New FenlaBex.Business.AccountBO(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.BackgroundThemedPanel.SuspendLayout()
        CType(Me.uxGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BusinessBindingSource1
        '
        Me.BusinessBindingSource1.BusinessObject = Me.AccountBO1
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = " "
        Me.GradientFormHeader1.Size = New System.Drawing.Size(464, 60)
        Me.GradientFormHeader1.Title = "Account Codes"
        '
        'MaintenanceGridButtons1
        '
        Me.MaintenanceGridButtons1.Location = New System.Drawing.Point(0, 324)
        Me.MaintenanceGridButtons1.Size = New System.Drawing.Size(464, 40)
        '
        'BackgroundThemedPanel
        '
        Me.BackgroundThemedPanel.Size = New System.Drawing.Size(464, 364)
        '
        'uxGrid
        '
        Me.uxGrid.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.uxGrid.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        uxGrid_Design.LayoutString = resources.GetString("uxGrid_Design.LayoutString")
        Me.uxGrid.DesignTimeLayout = uxGrid_Design
        Me.uxGrid.Size = New System.Drawing.Size(464, 324)
        '
        'AccountBO1
        '
        Me.AccountBO1.AllowNullValuesOnNewRow = True
        Me.AccountBO1.ParentContainer = Me
        Me.AccountBO1.PrimaryKeyIsAutoIncremented = False
        Me.AccountBO1.PrimaryKeyIsUpdatable = True
        Me.AccountBO1.SynchronizingObject = Me
        '
        'MaintenanceGridAccountCodes
        '
        Me.ClientSize = New System.Drawing.Size(464, 424)
        Me.HelpProvider1.SetHelpKeyword(Me, "")
        Me.Name = "MaintenanceGridAccountCodes"
        Me.PrimaryBusinessObject = Me.AccountBO1
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Account Codes"
        Me.BackgroundThemedPanel.ResumeLayout(False)
        CType(Me.uxGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
