Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _JanusGridDevForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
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
        Me.components = New System.ComponentModel.Container()
        Dim uxGrid_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(_JanusGridDevForm))
        Me.uxGrid = New Janus.Windows.GridEX.GridEX()
        Me.MaintenanceGridButtons1 = New FenlaBex.MaintenanceGridButtons()
        Me.BusinessBindingSource1 = New MicroFour.StrataFrame.Business.BusinessBindingSource(Me.components)
        Me.TaxCodeBO1 = New FenlaBex.Business.TaxCodeBO(Me.components)
        CType(Me.uxGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uxGrid
        '
        Me.uxGrid.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.uxGrid.AllowColumnDrag = False
        Me.uxGrid.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.uxGrid.AlternatingColors = True
        Me.uxGrid.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.SingleCell
        Me.uxGrid.ColumnAutoResize = True
        Me.uxGrid.DataSource = Me.BusinessBindingSource1
        uxGrid_DesignTimeLayout.LayoutString = resources.GetString("uxGrid_DesignTimeLayout.LayoutString")
        Me.uxGrid.DesignTimeLayout = uxGrid_DesignTimeLayout
        Me.uxGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.uxGrid.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.uxGrid.GroupByBoxVisible = False
        Me.uxGrid.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.uxGrid.Location = New System.Drawing.Point(0, 0)
        Me.uxGrid.Name = "uxGrid"
        Me.uxGrid.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.uxGrid.Office2007ColorScheme = Janus.Windows.GridEX.Office2007ColorScheme.Blue
        Me.uxGrid.RecordNavigator = True
        Me.uxGrid.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.uxGrid.Size = New System.Drawing.Size(480, 271)
        Me.uxGrid.TabIndex = 54
        Me.uxGrid.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'MaintenanceGridButtons1
        '
        Me.MaintenanceGridButtons1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaintenanceGridButtons1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaintenanceGridButtons1.Location = New System.Drawing.Point(0, 344)
        Me.MaintenanceGridButtons1.Name = "MaintenanceGridButtons1"
        Me.MaintenanceGridButtons1.Size = New System.Drawing.Size(480, 40)
        Me.MaintenanceGridButtons1.TabIndex = 55
        '
        'BusinessBindingSource1
        '
        Me.BusinessBindingSource1.BusinessObject = Me.TaxCodeBO1
        Me.BusinessBindingSource1.ParentForm = Me
        '
        'TaxCodeBO1
        '
        Me.TaxCodeBO1.ParentContainer = Me
        Me.TaxCodeBO1.PrimaryKeyIsAutoIncremented = False
        Me.TaxCodeBO1.PrimaryKeyIsUpdatable = True
        Me.TaxCodeBO1.SynchronizingObject = Me
        '
        '_JanusGridDevForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowDeleteConfirmation = False
        Me.AutoShowSavingErrors = False
        Me.ClientSize = New System.Drawing.Size(480, 384)
        Me.Controls.Add(Me.MaintenanceGridButtons1)
        Me.Controls.Add(Me.uxGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.IncludeInFormAddType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Me.IncludeInFormDeleteType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Me.IncludeInFormEditType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Me.IncludeInFormNavigateType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Me.IncludeInFormSaveType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Me.IncludeInFormUndoType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.FormsThatIncludeBusinessObject
        Me.Name = "_JanusGridDevForm"
        Me.Text = "_JanusGridDevForm"
        Me.UseErrorProvider = False
        CType(Me.uxGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TaxCodeBO1 As Business.TaxCodeBO
    Public WithEvents uxGrid As Janus.Windows.GridEX.GridEX
    Public WithEvents MaintenanceGridButtons1 As MaintenanceGridButtons
    Friend WithEvents BusinessBindingSource1 As MicroFour.StrataFrame.Business.BusinessBindingSource
End Class
End Namespace
