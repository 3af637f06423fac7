Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaintenanceGridBase
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaintenanceGridBase))
        Me.components = New System.ComponentModel.Container()
        Dim uxGrid_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.BackgroundThemedPanel = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.uxGrid = New Janus.Windows.GridEX.GridEX()
        Me.BusinessBindingSource1 = New MicroFour.StrataFrame.Business.BusinessBindingSource(Me.components)
        Me.MaintenanceGridButtons1 = New FenlaBex.MaintenanceGridButtons()
        Me.BackgroundThemedPanel.SuspendLayout()
        CType(Me.uxGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Me.Text"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(493, 60)
        Me.GradientFormHeader1.TabIndex = 0
        '
        'BackgroundThemedPanel
        '
        Me.BackgroundThemedPanel.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundThemedPanel.Controls.Add(Me.uxGrid)
        Me.BackgroundThemedPanel.Controls.Add(Me.MaintenanceGridButtons1)
        Me.BackgroundThemedPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackgroundThemedPanel.Location = New System.Drawing.Point(0, 60)
        Me.BackgroundThemedPanel.Name = "BackgroundThemedPanel"
        Me.BackgroundThemedPanel.Size = New System.Drawing.Size(493, 448)
        Me.BackgroundThemedPanel.TabIndex = 52
        '
        'uxGrid
        '
        Me.uxGrid.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.uxGrid.AllowColumnDrag = False
        Me.uxGrid.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        Me.uxGrid.AlternatingColors = True
        Me.uxGrid.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.SingleCell
        Me.uxGrid.ColumnAutoResize = True
        Me.uxGrid.DataSource = Me.BusinessBindingSource1
        uxGrid_Layout_0.LayoutString = resources.GetString("uxGrid_Layout_0.LayoutString")
        Me.uxGrid.DesignTimeLayout = uxGrid_Layout_0
        Me.uxGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxGrid.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.uxGrid.GroupByBoxVisible = False
        Me.uxGrid.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.uxGrid.Location = New System.Drawing.Point(0, 0)
        Me.uxGrid.Name = "uxGrid"
        Me.uxGrid.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.uxGrid.Office2007ColorScheme = Janus.Windows.GridEX.Office2007ColorScheme.Custom
        Me.uxGrid.RecordNavigator = True
        Me.uxGrid.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.uxGrid.Size = New System.Drawing.Size(493, 408)
        Me.uxGrid.TabIndex = 53
        Me.uxGrid.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'BusinessBindingSource1
        '
        Me.BusinessBindingSource1.ParentForm = Me
        '
        'MaintenanceGridButtons1
        '
        Me.MaintenanceGridButtons1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MaintenanceGridButtons1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaintenanceGridButtons1.Location = New System.Drawing.Point(0, 408)
        Me.MaintenanceGridButtons1.Name = "MaintenanceGridButtons1"
        Me.MaintenanceGridButtons1.Size = New System.Drawing.Size(493, 40)
        Me.MaintenanceGridButtons1.TabIndex = 54
        '
        'MaintenanceGridBase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoShowDeleteConfirmation = False
        Me.AutoShowSavingErrors = False
        Me.ClientSize = New System.Drawing.Size(493, 508)
        Me.Controls.Add(Me.BackgroundThemedPanel)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.IncludeInFormSaveType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 462)
        Me.Name = "MaintenanceGridBase"
        Me.ShowIcon = False
        Me.Text = ""
        Me.UseErrorProvider = False
        Me.BackgroundThemedPanel.ResumeLayout(False)
        CType(Me.uxGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents BusinessBindingSource1 As MicroFour.StrataFrame.Business.BusinessBindingSource
    Protected WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Public WithEvents MaintenanceGridButtons1 As FenlaBex.MaintenanceGridButtons
    Public WithEvents BackgroundThemedPanel As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Public WithEvents uxGrid As Janus.Windows.GridEX.GridEX
End Class
End Namespace
