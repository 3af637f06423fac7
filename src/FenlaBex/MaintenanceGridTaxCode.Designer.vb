Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaintenanceGridTaxCode
    Inherits FenlaBex.MaintenanceGridBase
    Friend WithEvents TaxCodeBO1 As FenlaBex.Business.TaxCodeBO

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaintenanceGridTaxCode))
        Me.TaxCodeBO1 = New FenlaBex.Business.TaxCodeBO(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.BackgroundThemedPanel.SuspendLayout()
        CType(Me.uxGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BusinessBindingSource1
        '
        Me.BusinessBindingSource1.BusinessObject = Me.TaxCodeBO1
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = " "
        Me.GradientFormHeader1.Size = New System.Drawing.Size(464, 60)
        Me.GradientFormHeader1.Title = "Tax Codes"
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
        'TaxCodeBO1
        '
        Me.TaxCodeBO1.AllowNullValuesOnNewRow = True
        Me.TaxCodeBO1.ParentContainer = Me
        Me.TaxCodeBO1.PrimaryKeyIsAutoIncremented = False
        Me.TaxCodeBO1.PrimaryKeyIsUpdatable = True
        Me.TaxCodeBO1.SynchronizingObject = Me
        '
        'MaintenanceGridTaxCode
        '
        Me.ClientSize = New System.Drawing.Size(464, 424)
        Me.HelpProvider1.SetHelpKeyword(Me, "")
        Me.Name = "MaintenanceGridTaxCode"
        Me.PrimaryBusinessObject = Me.TaxCodeBO1
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Tax Codes"
        Me.BackgroundThemedPanel.ResumeLayout(False)
        CType(Me.uxGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
