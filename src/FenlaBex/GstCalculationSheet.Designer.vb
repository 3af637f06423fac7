Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GstCalculationSheet
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.ActivityStatementBO1 = New FenlaBex.Business.ActivityStatementBO(Me._components)
        Me.SelectionBO1 = New FenlaBex.Business.SelectionBO(Me._components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me._components)
        Me.TabOrderController1 = New MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController()
        Me.HelpProviderMain = New System.Windows.Forms.HelpProvider()
        Me.uxFormHeader = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader()
        Me.ThemedPanelBackgroupd = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.uxTabMain = New Janus.Windows.UI.Tab.UITab()
        Me.CalculationSheetButtons1 = New FenlaBex.CalculationSheetButtons()
        Me.uxTabPageIncome = New Janus.Windows.UI.Tab.UITabPage()
        Me.ThemedPanelIncome = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.uxTabPageExpense = New Janus.Windows.UI.Tab.UITabPage()
        Me.ThemedPanelExpense = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.uxTabPageSummary = New Janus.Windows.UI.Tab.UITabPage()
        Me.ThemedPanelSummary = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.Label24 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.line1 = New System.Windows.Forms.Label()
        Me.uxLabelG1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxTotalSaleLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label27 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG01 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxExportSalesLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label28 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG02 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label29 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG03 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label30 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG04 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.uxLabelG5 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label5 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label17 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label31 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG05 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG6 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label6 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label18 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label32 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG06 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG7 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label7 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label33 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG07 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxLabelG8 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label8 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label19 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label34 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG08 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.uxLabelG9 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label9 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label20 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label35 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG09 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label10 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label11 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.uxLabelG10 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label15 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label36 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG10 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG11 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label16 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label37 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG11 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.uxLabelG12 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label44 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label21 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label38 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG12 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG13 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label45 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label39 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG13 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG14 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label46 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label40 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG14 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG15 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label47 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label41 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG15 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxLabelG16 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label48 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label22 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label42 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG16 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG17 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label49 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label23 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label53 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG17 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxLabelG18 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label50 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label54 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG18 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.uxLabelG19 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label51 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label25 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label55 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG19 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.uxLabelG20 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label52 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label26 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label13 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxG20 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label12 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxPeriodStart = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label63 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label64 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label14 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.ux1A = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label65 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label66 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label43 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.ux1B = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.ux1A1BResultText = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxYesCheckBox = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.uxNoCheckBox = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.Label67 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label68 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxPaymentRefundAmoutLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.uxPaymentOrRefundAmount = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.uxLodged = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.Label70 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label71 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        CType(Me.uxTabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedPanelBackgroupd.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.uxTabMain.SuspendLayout()
        Me.uxTabPageIncome.SuspendLayout()
        Me.ThemedPanelIncome.SuspendLayout()
        Me.uxTabPageExpense.SuspendLayout()
        Me.ThemedPanelExpense.SuspendLayout()
        Me.uxTabPageSummary.SuspendLayout()
        Me.ThemedPanelSummary.SuspendLayout()
        Me.UiGroupBox1.SuspendLayout()
        Me.UiGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ActivityStatementBO1
        '
        Me.ActivityStatementBO1.ParentContainer = Me
        Me.ActivityStatementBO1.SynchronizingObject = Me
        '
        'SelectionBO1
        '
        Me.SelectionBO1.ParentContainer = Me
        Me.SelectionBO1.SynchronizingObject = Me
        '
        'VisualStyleManager1
        '
        Me.VisualStyleManager1.DefaultColorScheme = "LuneOffice2007"
        '
        'uxFormHeader
        '
        Me.uxFormHeader.DetailText = " "
        Me.uxFormHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.uxFormHeader.Location = New System.Drawing.Point(0, 0)
        Me.uxFormHeader.Name = "uxFormHeader"
        Me.uxFormHeader.ParentContainer = Me
        Me.uxFormHeader.Size = New System.Drawing.Size(584, 60)
        Me.uxFormHeader.TabIndex = 0
        Me.uxFormHeader.TabStop = False
        Me.uxFormHeader.Title = "GST Calculation Sheet"
        '
        'ThemedPanelBackgroupd
        '
        Me.ThemedPanelBackgroupd.BackColor = System.Drawing.Color.Transparent
        Me.ThemedPanelBackgroupd.Controls.Add(Me.TableLayoutPanel1)
        Me.ThemedPanelBackgroupd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanelBackgroupd.Location = New System.Drawing.Point(0, 60)
        Me.ThemedPanelBackgroupd.Name = "ThemedPanelBackgroupd"
        Me.ThemedPanelBackgroupd.Size = New System.Drawing.Size(584, 456)
        Me.ThemedPanelBackgroupd.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanelBackgroupd, -1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(584, 456)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.TableLayoutPanel1, -1)
        Me.TableLayoutPanel1.Controls.Add(Me.CalculationSheetButtons1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.uxTabMain, 0, 0)
        '
        'uxTabMain
        '
        Me.uxTabMain.BackColor = System.Drawing.Color.Transparent
        Me.uxTabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxTabMain.Location = New System.Drawing.Point(3, 3)
        Me.uxTabMain.Name = "uxTabMain"
        Me.uxTabMain.Size = New System.Drawing.Size(578, 404)
        Me.uxTabMain.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.uxTabMain, 0)
        Me.uxTabMain.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.uxTabPageIncome, Me.uxTabPageExpense, Me.uxTabPageSummary})
        Me.uxTabMain.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2007
        Me.uxTabMain.VisualStyleManager = Me.VisualStyleManager1
        '
        'CalculationSheetButtons1
        '
        Me.CalculationSheetButtons1.BackColor = System.Drawing.Color.Transparent
        Me.CalculationSheetButtons1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CalculationSheetButtons1.Location = New System.Drawing.Point(3, 413)
        Me.CalculationSheetButtons1.Name = "CalculationSheetButtons1"
        Me.CalculationSheetButtons1.Size = New System.Drawing.Size(578, 40)
        Me.CalculationSheetButtons1.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.CalculationSheetButtons1, 9)
        '
        'uxTabPageIncome
        '
        Me.uxTabPageIncome.Controls.Add(Me.ThemedPanelIncome)
        Me.uxTabPageIncome.Location = New System.Drawing.Point(1, 28)
        Me.uxTabPageIncome.Name = "uxTabPageIncome"
        Me.uxTabPageIncome.Size = New System.Drawing.Size(576, 375)
        Me.TabOrderController1.SetTabOrder(Me.uxTabPageIncome, -1)
        Me.uxTabPageIncome.TabStop = True
        Me.uxTabPageIncome.Text = "Sales"
        '
        'ThemedPanelIncome
        '
        Me.ThemedPanelIncome.Controls.Add(Me.Label17)
        Me.ThemedPanelIncome.Controls.Add(Me.Label18)
        Me.ThemedPanelIncome.Controls.Add(Me.Label19)
        Me.ThemedPanelIncome.Controls.Add(Me.Label2)
        Me.ThemedPanelIncome.Controls.Add(Me.Label20)
        Me.ThemedPanelIncome.Controls.Add(Me.Label24)
        Me.ThemedPanelIncome.Controls.Add(Me.Label27)
        Me.ThemedPanelIncome.Controls.Add(Me.Label28)
        Me.ThemedPanelIncome.Controls.Add(Me.Label29)
        Me.ThemedPanelIncome.Controls.Add(Me.Label3)
        Me.ThemedPanelIncome.Controls.Add(Me.Label30)
        Me.ThemedPanelIncome.Controls.Add(Me.Label31)
        Me.ThemedPanelIncome.Controls.Add(Me.Label32)
        Me.ThemedPanelIncome.Controls.Add(Me.Label33)
        Me.ThemedPanelIncome.Controls.Add(Me.Label34)
        Me.ThemedPanelIncome.Controls.Add(Me.Label35)
        Me.ThemedPanelIncome.Controls.Add(Me.Label4)
        Me.ThemedPanelIncome.Controls.Add(Me.Label5)
        Me.ThemedPanelIncome.Controls.Add(Me.Label56)
        Me.ThemedPanelIncome.Controls.Add(Me.Label57)
        Me.ThemedPanelIncome.Controls.Add(Me.Label6)
        Me.ThemedPanelIncome.Controls.Add(Me.Label7)
        Me.ThemedPanelIncome.Controls.Add(Me.Label8)
        Me.ThemedPanelIncome.Controls.Add(Me.Label9)
        Me.ThemedPanelIncome.Controls.Add(Me.line1)
        Me.ThemedPanelIncome.Controls.Add(Me.uxExportSalesLabel)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG01)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG02)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG03)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG04)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG05)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG06)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG07)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG08)
        Me.ThemedPanelIncome.Controls.Add(Me.uxG09)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG1)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG2)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG3)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG4)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG5)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG6)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG7)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG8)
        Me.ThemedPanelIncome.Controls.Add(Me.uxLabelG9)
        Me.ThemedPanelIncome.Controls.Add(Me.uxTotalSaleLabel)
        Me.ThemedPanelIncome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanelIncome.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanelIncome.Name = "ThemedPanelIncome"
        Me.ThemedPanelIncome.Size = New System.Drawing.Size(576, 375)
        Me.ThemedPanelIncome.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanelIncome, -1)
        Me.ThemedPanelIncome.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Background
        '
        'uxTabPageExpense
        '
        Me.uxTabPageExpense.Controls.Add(Me.ThemedPanelExpense)
        Me.uxTabPageExpense.Location = New System.Drawing.Point(1, 28)
        Me.uxTabPageExpense.Name = "uxTabPageExpense"
        Me.uxTabPageExpense.Size = New System.Drawing.Size(576, 375)
        Me.TabOrderController1.SetTabOrder(Me.uxTabPageExpense, -1)
        Me.uxTabPageExpense.TabStop = True
        Me.uxTabPageExpense.Text = "Purchases"
        '
        'ThemedPanelExpense
        '
        Me.ThemedPanelExpense.Controls.Add(Me.Label10)
        Me.ThemedPanelExpense.Controls.Add(Me.Label11)
        Me.ThemedPanelExpense.Controls.Add(Me.Label13)
        Me.ThemedPanelExpense.Controls.Add(Me.Label15)
        Me.ThemedPanelExpense.Controls.Add(Me.Label16)
        Me.ThemedPanelExpense.Controls.Add(Me.Label21)
        Me.ThemedPanelExpense.Controls.Add(Me.Label22)
        Me.ThemedPanelExpense.Controls.Add(Me.Label23)
        Me.ThemedPanelExpense.Controls.Add(Me.Label25)
        Me.ThemedPanelExpense.Controls.Add(Me.Label26)
        Me.ThemedPanelExpense.Controls.Add(Me.Label36)
        Me.ThemedPanelExpense.Controls.Add(Me.Label37)
        Me.ThemedPanelExpense.Controls.Add(Me.Label38)
        Me.ThemedPanelExpense.Controls.Add(Me.Label39)
        Me.ThemedPanelExpense.Controls.Add(Me.Label40)
        Me.ThemedPanelExpense.Controls.Add(Me.Label41)
        Me.ThemedPanelExpense.Controls.Add(Me.Label42)
        Me.ThemedPanelExpense.Controls.Add(Me.Label44)
        Me.ThemedPanelExpense.Controls.Add(Me.Label45)
        Me.ThemedPanelExpense.Controls.Add(Me.Label46)
        Me.ThemedPanelExpense.Controls.Add(Me.Label47)
        Me.ThemedPanelExpense.Controls.Add(Me.Label48)
        Me.ThemedPanelExpense.Controls.Add(Me.Label49)
        Me.ThemedPanelExpense.Controls.Add(Me.Label50)
        Me.ThemedPanelExpense.Controls.Add(Me.Label51)
        Me.ThemedPanelExpense.Controls.Add(Me.Label52)
        Me.ThemedPanelExpense.Controls.Add(Me.Label53)
        Me.ThemedPanelExpense.Controls.Add(Me.Label54)
        Me.ThemedPanelExpense.Controls.Add(Me.Label55)
        Me.ThemedPanelExpense.Controls.Add(Me.Label58)
        Me.ThemedPanelExpense.Controls.Add(Me.Label59)
        Me.ThemedPanelExpense.Controls.Add(Me.Label60)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG10)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG11)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG12)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG13)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG14)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG15)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG16)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG17)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG18)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG19)
        Me.ThemedPanelExpense.Controls.Add(Me.uxG20)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG10)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG11)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG12)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG13)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG14)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG15)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG16)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG17)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG18)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG19)
        Me.ThemedPanelExpense.Controls.Add(Me.uxLabelG20)
        Me.ThemedPanelExpense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanelExpense.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanelExpense.Name = "ThemedPanelExpense"
        Me.ThemedPanelExpense.Size = New System.Drawing.Size(576, 375)
        Me.ThemedPanelExpense.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanelExpense, -1)
        Me.ThemedPanelExpense.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Background
        '
        'uxTabPageSummary
        '
        Me.uxTabPageSummary.Controls.Add(Me.ThemedPanelSummary)
        Me.uxTabPageSummary.Location = New System.Drawing.Point(1, 28)
        Me.uxTabPageSummary.Name = "uxTabPageSummary"
        Me.uxTabPageSummary.Size = New System.Drawing.Size(576, 375)
        Me.TabOrderController1.SetTabOrder(Me.uxTabPageSummary, -1)
        Me.uxTabPageSummary.TabStop = True
        Me.uxTabPageSummary.Text = "Summary"
        '
        'ThemedPanelSummary
        '
        Me.ThemedPanelSummary.Controls.Add(Me.Label1)
        Me.ThemedPanelSummary.Controls.Add(Me.Label12)
        Me.ThemedPanelSummary.Controls.Add(Me.Label61)
        Me.ThemedPanelSummary.Controls.Add(Me.UiGroupBox1)
        Me.ThemedPanelSummary.Controls.Add(Me.UiGroupBox2)
        Me.ThemedPanelSummary.Controls.Add(Me.uxPeriodStart)
        Me.ThemedPanelSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanelSummary.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanelSummary.Name = "ThemedPanelSummary"
        Me.ThemedPanelSummary.Size = New System.Drawing.Size(576, 375)
        Me.ThemedPanelSummary.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanelSummary, -1)
        Me.ThemedPanelSummary.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Background
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(10, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(400, 20)
        Me.Label24.Text = "GST amounts you owe from sales"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(440, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Amount"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'line1
        '
        Me.line1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.line1.Location = New System.Drawing.Point(10, 32)
        Me.line1.Name = "line1"
        Me.line1.Size = New System.Drawing.Size(540, 2)
        '
        'uxLabelG1
        '
        Me.uxLabelG1.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG1.Location = New System.Drawing.Point(10, 42)
        Me.uxLabelG1.Name = "uxLabelG1"
        Me.uxLabelG1.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG1.Text = "G1"
        Me.uxLabelG1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxTotalSaleLabel
        '
        Me.uxTotalSaleLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxTotalSaleLabel.Location = New System.Drawing.Point(52, 42)
        Me.uxTotalSaleLabel.Name = "uxTotalSaleLabel"
        Me.uxTotalSaleLabel.Size = New System.Drawing.Size(360, 22)
        Me.uxTotalSaleLabel.Text = "Total sales"
        Me.uxTotalSaleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(424, 42)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 22)
        Me.Label27.Text = "$"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG01
        '
        Me.uxG01.BackColor = System.Drawing.Color.White
        Me.uxG01.BindingField = "G1"
        Me.uxG01.BindingFormat = "#,##0.00"
        Me.uxG01.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG01.BusinessObject = Me.ActivityStatementBO1
        Me.uxG01.IgnoreManageReadOnlyState = True
        Me.uxG01.Location = New System.Drawing.Point(440, 42)
        Me.uxG01.Name = "uxG01"
        Me.uxG01.ParentContainer = Me
        Me.uxG01.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG01, -1)
        Me.uxG01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG2
        '
        Me.uxLabelG2.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG2.Location = New System.Drawing.Point(10, 76)
        Me.uxLabelG2.Name = "uxLabelG2"
        Me.uxLabelG2.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG2.Text = "G2"
        Me.uxLabelG2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxExportSalesLabel
        '
        Me.uxExportSalesLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxExportSalesLabel.Location = New System.Drawing.Point(52, 76)
        Me.uxExportSalesLabel.Name = "uxExportSalesLabel"
        Me.uxExportSalesLabel.Size = New System.Drawing.Size(360, 22)
        Me.uxExportSalesLabel.Text = "Export sales"
        Me.uxExportSalesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(424, 76)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 22)
        Me.Label28.Text = "$"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG02
        '
        Me.uxG02.BackColor = System.Drawing.Color.White
        Me.uxG02.BindingField = "G2"
        Me.uxG02.BindingFormat = "#,##0.00"
        Me.uxG02.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG02.BusinessObject = Me.ActivityStatementBO1
        Me.uxG02.IgnoreManageReadOnlyState = True
        Me.uxG02.Location = New System.Drawing.Point(440, 76)
        Me.uxG02.Name = "uxG02"
        Me.uxG02.ParentContainer = Me
        Me.uxG02.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG02, -1)
        Me.uxG02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG3
        '
        Me.uxLabelG3.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG3.Location = New System.Drawing.Point(10, 110)
        Me.uxLabelG3.Name = "uxLabelG3"
        Me.uxLabelG3.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG3.Text = "G3"
        Me.uxLabelG3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(52, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(360, 22)
        Me.Label3.Text = "Other GST-free sales"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(424, 110)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 22)
        Me.Label29.Text = "$"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG03
        '
        Me.uxG03.BackColor = System.Drawing.Color.White
        Me.uxG03.BindingField = "G3"
        Me.uxG03.BindingFormat = "#,##0.00"
        Me.uxG03.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG03.BusinessObject = Me.ActivityStatementBO1
        Me.uxG03.IgnoreManageReadOnlyState = True
        Me.uxG03.Location = New System.Drawing.Point(440, 110)
        Me.uxG03.Name = "uxG03"
        Me.uxG03.ParentContainer = Me
        Me.uxG03.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG03, -1)
        Me.uxG03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG4
        '
        Me.uxLabelG4.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG4.Location = New System.Drawing.Point(10, 144)
        Me.uxLabelG4.Name = "uxLabelG4"
        Me.uxLabelG4.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG4.Text = "G4"
        Me.uxLabelG4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(52, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(360, 22)
        Me.Label4.Text = "Input taxed sales"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(424, 144)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(16, 22)
        Me.Label30.Text = "$"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG04
        '
        Me.uxG04.BackColor = System.Drawing.Color.White
        Me.uxG04.BindingField = "G4"
        Me.uxG04.BindingFormat = "#,##0.00"
        Me.uxG04.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG04.BusinessObject = Me.ActivityStatementBO1
        Me.uxG04.IgnoreManageReadOnlyState = True
        Me.uxG04.Location = New System.Drawing.Point(440, 144)
        Me.uxG04.Name = "uxG04"
        Me.uxG04.ParentContainer = Me
        Me.uxG04.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG04, -1)
        Me.uxG04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label56.Location = New System.Drawing.Point(10, 174)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(540, 2)
        '
        'uxLabelG5
        '
        Me.uxLabelG5.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG5.Location = New System.Drawing.Point(10, 182)
        Me.uxLabelG5.Name = "uxLabelG5"
        Me.uxLabelG5.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG5.Text = "G5"
        Me.uxLabelG5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(52, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 22)
        Me.Label5.Text = "Total of G2, G3 and G4"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(302, 182)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 22)
        Me.Label17.Text = "(G2 + G3 + G4)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(424, 182)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 22)
        Me.Label31.Text = "$"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG05
        '
        Me.uxG05.BackColor = System.Drawing.Color.White
        Me.uxG05.BindingField = "G5"
        Me.uxG05.BindingFormat = "#,##0.00"
        Me.uxG05.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG05.BusinessObject = Me.ActivityStatementBO1
        Me.uxG05.IgnoreManageReadOnlyState = True
        Me.uxG05.Location = New System.Drawing.Point(440, 182)
        Me.uxG05.Name = "uxG05"
        Me.uxG05.ParentContainer = Me
        Me.uxG05.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG05, -1)
        Me.uxG05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG6
        '
        Me.uxLabelG6.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG6.Location = New System.Drawing.Point(10, 216)
        Me.uxLabelG6.Name = "uxLabelG6"
        Me.uxLabelG6.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG6.Text = "G6"
        Me.uxLabelG6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(52, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(250, 22)
        Me.Label6.Text = "Total sales subject to GST"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(302, 216)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 22)
        Me.Label18.Text = "(G1 minus G5)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(424, 216)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 22)
        Me.Label32.Text = "$"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG06
        '
        Me.uxG06.BackColor = System.Drawing.Color.White
        Me.uxG06.BindingField = "G6"
        Me.uxG06.BindingFormat = "#,##0.00"
        Me.uxG06.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG06.BusinessObject = Me.ActivityStatementBO1
        Me.uxG06.IgnoreManageReadOnlyState = True
        Me.uxG06.Location = New System.Drawing.Point(440, 216)
        Me.uxG06.Name = "uxG06"
        Me.uxG06.ParentContainer = Me
        Me.uxG06.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG06, -1)
        Me.uxG06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG7
        '
        Me.uxLabelG7.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG7.Location = New System.Drawing.Point(10, 250)
        Me.uxLabelG7.Name = "uxLabelG7"
        Me.uxLabelG7.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG7.Text = "G7"
        Me.uxLabelG7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(52, 250)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(360, 22)
        Me.Label7.Text = "Adjustments (if applicable)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(424, 250)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 22)
        Me.Label33.Text = "$"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG07
        '
        Me.uxG07.BindingField = "G7"
        Me.uxG07.BindingFormat = "0.00"
        Me.uxG07.BusinessObject = Me.ActivityStatementBO1
        Me.uxG07.Location = New System.Drawing.Point(440, 250)
        Me.uxG07.Name = "uxG07"
        Me.uxG07.ParentContainer = Me
        Me.uxG07.Size = New System.Drawing.Size(110, 22)
        Me.uxG07.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.uxG07, 1)
        Me.uxG07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uxLabelG8
        '
        Me.uxLabelG8.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG8.Location = New System.Drawing.Point(10, 284)
        Me.uxLabelG8.Name = "uxLabelG8"
        Me.uxLabelG8.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG8.Text = "G8"
        Me.uxLabelG8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(52, 284)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(250, 22)
        Me.Label8.Text = "Total sales after adjustments"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(302, 284)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 22)
        Me.Label19.Text = "(G6 + G7)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(424, 284)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 22)
        Me.Label34.Text = "$"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG08
        '
        Me.uxG08.BackColor = System.Drawing.Color.White
        Me.uxG08.BindingField = "G8"
        Me.uxG08.BindingFormat = "#,##0.00"
        Me.uxG08.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG08.BusinessObject = Me.ActivityStatementBO1
        Me.uxG08.IgnoreManageReadOnlyState = True
        Me.uxG08.Location = New System.Drawing.Point(440, 284)
        Me.uxG08.Name = "uxG08"
        Me.uxG08.ParentContainer = Me
        Me.uxG08.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG08, -1)
        Me.uxG08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label57.Location = New System.Drawing.Point(10, 314)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(540, 2)
        '
        'uxLabelG9
        '
        Me.uxLabelG9.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG9.Location = New System.Drawing.Point(10, 322)
        Me.uxLabelG9.Name = "uxLabelG9"
        Me.uxLabelG9.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG9.Text = "G9"
        Me.uxLabelG9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(52, 322)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(250, 22)
        Me.Label9.Text = "GST on sales"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Gray
        Me.Label20.Location = New System.Drawing.Point(302, 322)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 22)
        Me.Label20.Text = "(G8 divided by 11)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(424, 322)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 22)
        Me.Label35.Text = "$"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG09
        '
        Me.uxG09.BackColor = System.Drawing.Color.White
        Me.uxG09.BindingField = "G9"
        Me.uxG09.BindingFormat = "#,##0.00"
        Me.uxG09.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG09.BusinessObject = Me.ActivityStatementBO1
        Me.uxG09.IgnoreManageReadOnlyState = True
        Me.uxG09.Location = New System.Drawing.Point(440, 322)
        Me.uxG09.Name = "uxG09"
        Me.uxG09.ParentContainer = Me
        Me.uxG09.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG09, -1)
        Me.uxG09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(400, 20)
        Me.Label10.Text = "GST amounts owed to you from purchases"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(440, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 20)
        Me.Label11.Text = "Amount"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label58.Location = New System.Drawing.Point(10, 32)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(540, 2)
        '
        'uxLabelG10
        '
        Me.uxLabelG10.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG10.Location = New System.Drawing.Point(10, 40)
        Me.uxLabelG10.Name = "uxLabelG10"
        Me.uxLabelG10.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG10.Text = "G10"
        Me.uxLabelG10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(52, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(360, 22)
        Me.Label15.Text = "Capital purchases"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(424, 40)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 22)
        Me.Label36.Text = "$"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG10
        '
        Me.uxG10.BackColor = System.Drawing.Color.White
        Me.uxG10.BindingField = "G10"
        Me.uxG10.BindingFormat = "#,##0.00"
        Me.uxG10.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG10.BusinessObject = Me.ActivityStatementBO1
        Me.uxG10.IgnoreManageReadOnlyState = True
        Me.uxG10.Location = New System.Drawing.Point(440, 40)
        Me.uxG10.Name = "uxG10"
        Me.uxG10.ParentContainer = Me
        Me.uxG10.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG10, -1)
        Me.uxG10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG11
        '
        Me.uxLabelG11.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG11.Location = New System.Drawing.Point(10, 69)
        Me.uxLabelG11.Name = "uxLabelG11"
        Me.uxLabelG11.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG11.Text = "G11"
        Me.uxLabelG11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(52, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(360, 22)
        Me.Label16.Text = "Non-capital purchases"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(424, 69)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 22)
        Me.Label37.Text = "$"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG11
        '
        Me.uxG11.BackColor = System.Drawing.Color.White
        Me.uxG11.BindingField = "G11"
        Me.uxG11.BindingFormat = "#,##0.00"
        Me.uxG11.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG11.BusinessObject = Me.ActivityStatementBO1
        Me.uxG11.IgnoreManageReadOnlyState = True
        Me.uxG11.Location = New System.Drawing.Point(440, 69)
        Me.uxG11.Name = "uxG11"
        Me.uxG11.ParentContainer = Me
        Me.uxG11.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG11, -1)
        Me.uxG11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label59.Location = New System.Drawing.Point(10, 94)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(540, 2)
        '
        'uxLabelG12
        '
        Me.uxLabelG12.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG12.Location = New System.Drawing.Point(10, 102)
        Me.uxLabelG12.Name = "uxLabelG12"
        Me.uxLabelG12.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG12.Text = "G12"
        Me.uxLabelG12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(52, 102)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(250, 22)
        Me.Label44.Text = "Total of G10 and G11"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Gray
        Me.Label21.Location = New System.Drawing.Point(302, 102)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 22)
        Me.Label21.Text = "(G10 + G11)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(424, 102)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 22)
        Me.Label38.Text = "$"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG12
        '
        Me.uxG12.BackColor = System.Drawing.Color.White
        Me.uxG12.BindingField = "G12"
        Me.uxG12.BindingFormat = "#,##0.00"
        Me.uxG12.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG12.BusinessObject = Me.ActivityStatementBO1
        Me.uxG12.IgnoreManageReadOnlyState = True
        Me.uxG12.Location = New System.Drawing.Point(440, 102)
        Me.uxG12.Name = "uxG12"
        Me.uxG12.ParentContainer = Me
        Me.uxG12.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG12, -1)
        Me.uxG12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG13
        '
        Me.uxLabelG13.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG13.Location = New System.Drawing.Point(10, 131)
        Me.uxLabelG13.Name = "uxLabelG13"
        Me.uxLabelG13.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG13.Text = "G13"
        Me.uxLabelG13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(52, 131)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(360, 22)
        Me.Label45.Text = "Purchases for making input taxed sales"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(424, 131)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(16, 22)
        Me.Label39.Text = "$"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG13
        '
        Me.uxG13.BackColor = System.Drawing.Color.White
        Me.uxG13.BindingField = "G13"
        Me.uxG13.BindingFormat = "#,##0.00"
        Me.uxG13.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG13.BusinessObject = Me.ActivityStatementBO1
        Me.uxG13.IgnoreManageReadOnlyState = True
        Me.uxG13.Location = New System.Drawing.Point(440, 131)
        Me.uxG13.Name = "uxG13"
        Me.uxG13.ParentContainer = Me
        Me.uxG13.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG13, -1)
        Me.uxG13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG14
        '
        Me.uxLabelG14.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG14.Location = New System.Drawing.Point(10, 160)
        Me.uxLabelG14.Name = "uxLabelG14"
        Me.uxLabelG14.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG14.Text = "G14"
        Me.uxLabelG14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(52, 160)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(360, 22)
        Me.Label46.Text = "Purchases without GST in the price"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(424, 160)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(16, 22)
        Me.Label40.Text = "$"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG14
        '
        Me.uxG14.BackColor = System.Drawing.Color.White
        Me.uxG14.BindingField = "G14"
        Me.uxG14.BindingFormat = "#,##0.00"
        Me.uxG14.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG14.BusinessObject = Me.ActivityStatementBO1
        Me.uxG14.IgnoreManageReadOnlyState = True
        Me.uxG14.Location = New System.Drawing.Point(440, 160)
        Me.uxG14.Name = "uxG14"
        Me.uxG14.ParentContainer = Me
        Me.uxG14.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG14, -1)
        Me.uxG14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG15
        '
        Me.uxLabelG15.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG15.Location = New System.Drawing.Point(10, 189)
        Me.uxLabelG15.Name = "uxLabelG15"
        Me.uxLabelG15.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG15.Text = "G15"
        Me.uxLabelG15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(52, 189)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(360, 22)
        Me.Label47.Text = "Private use or not income tax deductible"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(424, 189)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(16, 22)
        Me.Label41.Text = "$"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG15
        '
        Me.uxG15.BindingField = "G15"
        Me.uxG15.BindingFormat = "0.00"
        Me.uxG15.BusinessObject = Me.ActivityStatementBO1
        Me.uxG15.Location = New System.Drawing.Point(440, 189)
        Me.uxG15.Name = "uxG15"
        Me.uxG15.ParentContainer = Me
        Me.uxG15.Size = New System.Drawing.Size(110, 22)
        Me.uxG15.TabIndex = 2
        Me.TabOrderController1.SetTabOrder(Me.uxG15, 2)
        Me.uxG15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uxLabelG16
        '
        Me.uxLabelG16.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG16.Location = New System.Drawing.Point(10, 218)
        Me.uxLabelG16.Name = "uxLabelG16"
        Me.uxLabelG16.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG16.Text = "G16"
        Me.uxLabelG16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(52, 218)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(250, 22)
        Me.Label48.Text = "Total of G13, G14 and G15"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(302, 218)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 22)
        Me.Label22.Text = "(G13 + G14 + G15)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(424, 218)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(16, 22)
        Me.Label42.Text = "$"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG16
        '
        Me.uxG16.BackColor = System.Drawing.Color.White
        Me.uxG16.BindingField = "G16"
        Me.uxG16.BindingFormat = "#,##0.00"
        Me.uxG16.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG16.BusinessObject = Me.ActivityStatementBO1
        Me.uxG16.IgnoreManageReadOnlyState = True
        Me.uxG16.Location = New System.Drawing.Point(440, 218)
        Me.uxG16.Name = "uxG16"
        Me.uxG16.ParentContainer = Me
        Me.uxG16.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG16, -1)
        Me.uxG16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG17
        '
        Me.uxLabelG17.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG17.Location = New System.Drawing.Point(10, 247)
        Me.uxLabelG17.Name = "uxLabelG17"
        Me.uxLabelG17.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG17.Text = "G17"
        Me.uxLabelG17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(52, 247)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(250, 22)
        Me.Label49.Text = "Total purchases subject to GST"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Gray
        Me.Label23.Location = New System.Drawing.Point(302, 247)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 22)
        Me.Label23.Text = "(G12 minus G16)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(424, 247)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(16, 22)
        Me.Label53.Text = "$"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG17
        '
        Me.uxG17.BackColor = System.Drawing.Color.White
        Me.uxG17.BindingField = "G17"
        Me.uxG17.BindingFormat = "#,##0.00"
        Me.uxG17.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG17.BusinessObject = Me.ActivityStatementBO1
        Me.uxG17.IgnoreManageReadOnlyState = True
        Me.uxG17.Location = New System.Drawing.Point(440, 247)
        Me.uxG17.Name = "uxG17"
        Me.uxG17.ParentContainer = Me
        Me.uxG17.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG17, -1)
        Me.uxG17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxLabelG18
        '
        Me.uxLabelG18.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG18.Location = New System.Drawing.Point(10, 276)
        Me.uxLabelG18.Name = "uxLabelG18"
        Me.uxLabelG18.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG18.Text = "G18"
        Me.uxLabelG18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(52, 276)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(360, 22)
        Me.Label50.Text = "Adjustments (if applicable)"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(424, 276)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(16, 22)
        Me.Label54.Text = "$"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG18
        '
        Me.uxG18.BindingField = "G18"
        Me.uxG18.BindingFormat = "0.00"
        Me.uxG18.BusinessObject = Me.ActivityStatementBO1
        Me.uxG18.Location = New System.Drawing.Point(440, 276)
        Me.uxG18.Name = "uxG18"
        Me.uxG18.ParentContainer = Me
        Me.uxG18.Size = New System.Drawing.Size(110, 22)
        Me.uxG18.TabIndex = 3
        Me.TabOrderController1.SetTabOrder(Me.uxG18, 3)
        Me.uxG18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uxLabelG19
        '
        Me.uxLabelG19.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG19.Location = New System.Drawing.Point(10, 305)
        Me.uxLabelG19.Name = "uxLabelG19"
        Me.uxLabelG19.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG19.Text = "G19"
        Me.uxLabelG19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(52, 305)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(250, 22)
        Me.Label51.Text = "Total purchases after adjustments"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Gray
        Me.Label25.Location = New System.Drawing.Point(302, 305)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 22)
        Me.Label25.Text = "(G17 + G18)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(424, 305)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(16, 22)
        Me.Label55.Text = "$"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG19
        '
        Me.uxG19.BackColor = System.Drawing.Color.White
        Me.uxG19.BindingField = "G19"
        Me.uxG19.BindingFormat = "#,##0.00"
        Me.uxG19.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG19.BusinessObject = Me.ActivityStatementBO1
        Me.uxG19.IgnoreManageReadOnlyState = True
        Me.uxG19.Location = New System.Drawing.Point(440, 305)
        Me.uxG19.Name = "uxG19"
        Me.uxG19.ParentContainer = Me
        Me.uxG19.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG19, -1)
        Me.uxG19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label60.Location = New System.Drawing.Point(10, 330)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(540, 2)
        '
        'uxLabelG20
        '
        Me.uxLabelG20.BackColor = System.Drawing.Color.Transparent
        Me.uxLabelG20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelG20.Location = New System.Drawing.Point(10, 338)
        Me.uxLabelG20.Name = "uxLabelG20"
        Me.uxLabelG20.Size = New System.Drawing.Size(40, 22)
        Me.uxLabelG20.Text = "G20"
        Me.uxLabelG20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(52, 338)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(250, 22)
        Me.Label52.Text = "GST on purchases"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Gray
        Me.Label26.Location = New System.Drawing.Point(302, 338)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 22)
        Me.Label26.Text = "(G19 divided by 11)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(424, 338)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 22)
        Me.Label13.Text = "$"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uxG20
        '
        Me.uxG20.BackColor = System.Drawing.Color.White
        Me.uxG20.BindingField = "G20"
        Me.uxG20.BindingFormat = "#,##0.00"
        Me.uxG20.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxG20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxG20.BusinessObject = Me.ActivityStatementBO1
        Me.uxG20.IgnoreManageReadOnlyState = True
        Me.uxG20.Location = New System.Drawing.Point(440, 338)
        Me.uxG20.Name = "uxG20"
        Me.uxG20.ParentContainer = Me
        Me.uxG20.Size = New System.Drawing.Size(110, 22)
        Me.TabOrderController1.SetTabOrder(Me.uxG20, -1)
        Me.uxG20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 20)
        Me.Label12.Text = "Period"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxPeriodStart
        '
        Me.uxPeriodStart.BackColor = System.Drawing.Color.Transparent
        Me.uxPeriodStart.BindingField = "PeriodYearDisplay"
        Me.uxPeriodStart.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxPeriodStart.BusinessObject = Me.SelectionBO1
        Me.uxPeriodStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodStart.IgnoreManageReadOnlyState = True
        Me.uxPeriodStart.Location = New System.Drawing.Point(136, 8)
        Me.uxPeriodStart.Name = "uxPeriodStart"
        Me.uxPeriodStart.ParentContainer = Me
        Me.uxPeriodStart.Size = New System.Drawing.Size(300, 20)
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodStart, -1)
        Me.uxPeriodStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label61.Location = New System.Drawing.Point(10, 32)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(540, 2)
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.Label14)
        Me.UiGroupBox1.Controls.Add(Me.Label43)
        Me.UiGroupBox1.Controls.Add(Me.Label63)
        Me.UiGroupBox1.Controls.Add(Me.Label64)
        Me.UiGroupBox1.Controls.Add(Me.Label65)
        Me.UiGroupBox1.Controls.Add(Me.Label66)
        Me.UiGroupBox1.Controls.Add(Me.Label67)
        Me.UiGroupBox1.Controls.Add(Me.Label68)
        Me.UiGroupBox1.Controls.Add(Me.ux1A)
        Me.UiGroupBox1.Controls.Add(Me.ux1A1BResultText)
        Me.UiGroupBox1.Controls.Add(Me.ux1B)
        Me.UiGroupBox1.Controls.Add(Me.uxNoCheckBox)
        Me.UiGroupBox1.Controls.Add(Me.uxPaymentOrRefundAmount)
        Me.UiGroupBox1.Controls.Add(Me.uxPaymentRefundAmoutLabel)
        Me.UiGroupBox1.Controls.Add(Me.uxYesCheckBox)
        Me.UiGroupBox1.Location = New System.Drawing.Point(10, 42)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(540, 190)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Amounts"
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(12, 24)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(40, 22)
        Me.Label63.Text = "1A"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Location = New System.Drawing.Point(54, 24)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(300, 22)
        Me.Label64.Text = "GST on sales (G9)"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(398, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 22)
        Me.Label14.Text = "$"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ux1A
        '
        Me.ux1A.BindingField = "Field1A"
        Me.ux1A.BindingFormat = "0.00"
        Me.ux1A.BusinessObject = Me.ActivityStatementBO1
        Me.ux1A.Location = New System.Drawing.Point(414, 24)
        Me.ux1A.Name = "ux1A"
        Me.ux1A.ParentContainer = Me
        Me.ux1A.Size = New System.Drawing.Size(110, 22)
        Me.ux1A.TabIndex = 4
        Me.TabOrderController1.SetTabOrder(Me.ux1A, 4)
        Me.ux1A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(12, 54)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(40, 22)
        Me.Label65.Text = "1B"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(54, 54)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(300, 22)
        Me.Label66.Text = "GST on purchases (G20)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(398, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(16, 22)
        Me.Label43.Text = "$"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ux1B
        '
        Me.ux1B.BindingField = "Field1B"
        Me.ux1B.BindingFormat = "0.00"
        Me.ux1B.BusinessObject = Me.ActivityStatementBO1
        Me.ux1B.Location = New System.Drawing.Point(414, 54)
        Me.ux1B.Name = "ux1B"
        Me.ux1B.ParentContainer = Me
        Me.ux1B.Size = New System.Drawing.Size(110, 22)
        Me.ux1B.TabIndex = 5
        Me.TabOrderController1.SetTabOrder(Me.ux1B, 5)
        Me.ux1B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ux1A1BResultText
        '
        Me.ux1A1BResultText.BackColor = System.Drawing.Color.Transparent
        Me.ux1A1BResultText.Location = New System.Drawing.Point(12, 88)
        Me.ux1A1BResultText.Name = "ux1A1BResultText"
        Me.ux1A1BResultText.Size = New System.Drawing.Size(250, 22)
        Me.ux1A1BResultText.Text = "Is 1A more than 1B?"
        Me.ux1A1BResultText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxYesCheckBox
        '
        Me.uxYesCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.uxYesCheckBox.Location = New System.Drawing.Point(270, 88)
        Me.uxYesCheckBox.Name = "uxYesCheckBox"
        Me.uxYesCheckBox.ParentContainer = Me
        Me.uxYesCheckBox.Size = New System.Drawing.Size(60, 22)
        Me.uxYesCheckBox.TabIndex = 6
        Me.TabOrderController1.SetTabOrder(Me.uxYesCheckBox, 6)
        Me.uxYesCheckBox.Text = "Yes"
        Me.uxYesCheckBox.UseVisualStyleBackColor = False
        '
        'uxNoCheckBox
        '
        Me.uxNoCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.uxNoCheckBox.Location = New System.Drawing.Point(340, 88)
        Me.uxNoCheckBox.Name = "uxNoCheckBox"
        Me.uxNoCheckBox.ParentContainer = Me
        Me.uxNoCheckBox.Size = New System.Drawing.Size(60, 22)
        Me.uxNoCheckBox.TabIndex = 7
        Me.TabOrderController1.SetTabOrder(Me.uxNoCheckBox, 7)
        Me.uxNoCheckBox.Text = "No"
        Me.uxNoCheckBox.UseVisualStyleBackColor = False
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.ForeColor = System.Drawing.Color.Gray
        Me.Label67.Location = New System.Drawing.Point(12, 112)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(520, 22)
        Me.Label67.Text = "Yes: the difference is payable. No: the difference is refundable."
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(12, 146)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(40, 22)
        Me.Label68.Text = "9"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxPaymentRefundAmoutLabel
        '
        Me.uxPaymentRefundAmoutLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxPaymentRefundAmoutLabel.Location = New System.Drawing.Point(54, 146)
        Me.uxPaymentRefundAmoutLabel.Name = "uxPaymentRefundAmoutLabel"
        Me.uxPaymentRefundAmoutLabel.Size = New System.Drawing.Size(300, 22)
        Me.uxPaymentRefundAmoutLabel.Text = ""
        Me.uxPaymentRefundAmoutLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxPaymentOrRefundAmount
        '
        Me.uxPaymentOrRefundAmount.BindingField = "PaymentOrRefundAmount"
        Me.uxPaymentOrRefundAmount.BindingFormat = "0.00"
        Me.uxPaymentOrRefundAmount.BusinessObject = Me.ActivityStatementBO1
        Me.uxPaymentOrRefundAmount.Location = New System.Drawing.Point(414, 146)
        Me.uxPaymentOrRefundAmount.Name = "uxPaymentOrRefundAmount"
        Me.uxPaymentOrRefundAmount.ParentContainer = Me
        Me.uxPaymentOrRefundAmount.Size = New System.Drawing.Size(110, 22)
        Me.uxPaymentOrRefundAmount.TabIndex = 8
        Me.TabOrderController1.SetTabOrder(Me.uxPaymentOrRefundAmount, 8)
        Me.uxPaymentOrRefundAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.Label70)
        Me.UiGroupBox2.Controls.Add(Me.Label71)
        Me.UiGroupBox2.Controls.Add(Me.uxLodged)
        Me.UiGroupBox2.Location = New System.Drawing.Point(10, 244)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(540, 106)
        Me.UiGroupBox2.TabIndex = 1
        Me.UiGroupBox2.Text = "Lodgement"
        '
        'uxLodged
        '
        Me.uxLodged.BackColor = System.Drawing.Color.Transparent
        Me.uxLodged.BindingField = "Lodged"
        Me.uxLodged.BusinessObject = Me.ActivityStatementBO1
        Me.uxLodged.Location = New System.Drawing.Point(12, 24)
        Me.uxLodged.Name = "uxLodged"
        Me.uxLodged.ParentContainer = Me
        Me.uxLodged.Size = New System.Drawing.Size(300, 22)
        Me.uxLodged.TabIndex = 10
        Me.TabOrderController1.SetTabOrder(Me.uxLodged, 10)
        Me.uxLodged.Text = "Lodged"
        Me.uxLodged.UseVisualStyleBackColor = False
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.ForeColor = System.Drawing.Color.Gray
        Me.Label70.Location = New System.Drawing.Point(12, 52)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(520, 22)
        Me.Label70.Text = "Tick when this statement has been lodged."
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.ForeColor = System.Drawing.Color.Gray
        Me.Label71.Location = New System.Drawing.Point(12, 76)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(520, 22)
        Me.Label71.Text = "The adjustments of a lodged statement can no longer be changed."
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(10, 360)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(540, 22)
        Me.Label1.Text = "Refresh works the figures out again from the period's transactions."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GstCalculationSheet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientSize = New System.Drawing.Size(584, 516)
        Me.Controls.Add(Me.ThemedPanelBackgroupd)
        Me.Controls.Add(Me.uxFormHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProviderMain.SetHelpKeyword(Me, "")
        Me.HelpProviderMain.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GstCalculationSheet"
        Me.PrimaryBusinessObject = Me.ActivityStatementBO1
        Me.HelpProviderMain.SetShowHelp(Me, True)
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GST Calculation Sheet"
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ThemedPanelSummary.ResumeLayout(False)
        Me.uxTabPageSummary.ResumeLayout(False)
        Me.ThemedPanelExpense.ResumeLayout(False)
        Me.uxTabPageExpense.ResumeLayout(False)
        Me.ThemedPanelIncome.ResumeLayout(False)
        Me.uxTabPageIncome.ResumeLayout(False)
        Me.uxTabMain.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ThemedPanelBackgroupd.ResumeLayout(False)
        CType(Me.uxTabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents uxFormHeader As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents ThemedPanelBackgroupd As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents uxTabMain As Janus.Windows.UI.Tab.UITab
    Friend WithEvents uxTabPageIncome As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents ThemedPanelIncome As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents Label24 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG9 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG8 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG7 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG6 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG5 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label9 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label8 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label7 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label6 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label5 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxExportSalesLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTotalSaleLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTabPageExpense As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents ThemedPanelExpense As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents Label15 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label16 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG19 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG20 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label52 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label44 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label45 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label46 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label49 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label47 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label48 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG15 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG16 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG17 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG18 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG14 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG13 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG12 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG11 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxLabelG10 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label50 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label51 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxTabPageSummary As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents ThemedPanelSummary As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents ActivityStatementBO1 As FenlaBex.Business.ActivityStatementBO
    Friend WithEvents uxLodged As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents SelectionBO1 As FenlaBex.Business.SelectionBO
    Friend WithEvents uxG15 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxG18 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxG07 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxPeriodStart As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG01 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG09 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG08 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG06 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG05 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG04 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG03 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG02 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG20 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG19 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG17 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG16 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG14 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG13 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG12 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG11 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxG10 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents TabOrderController1 As MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController
    Friend WithEvents Label11 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label10 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label12 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label14 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label13 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label17 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label18 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label19 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label20 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label21 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label22 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label23 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label26 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label27 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label28 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label25 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label29 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label53 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label30 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label42 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label31 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label34 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label32 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label33 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label54 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label55 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents line1 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CalculationSheetButtons1 As FenlaBex.CalculationSheetButtons
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents uxPaymentRefundAmoutLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxNoCheckBox As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents ux1A1BResultText As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents uxYesCheckBox As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents Label70 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label71 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label63 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label67 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label68 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label65 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label66 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label64 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents ux1A As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents uxPaymentOrRefundAmount As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents ux1B As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label43 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents HelpProviderMain As System.Windows.Forms.HelpProvider

    Private _loading As Boolean
End Class
End Namespace
