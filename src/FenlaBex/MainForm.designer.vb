Namespace FenlaBex
Partial Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim JanusColorScheme2 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim JanusColorScheme3 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim JanusColorScheme4 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim JanusColorScheme5 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim JanusColorScheme6 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim ListPopulationSettings4 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim ListPopulationSettings3 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim ListPopulationSettings5 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim BrowseResultsPopulationSettings1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseResultsPopulationSettings = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseResultsPopulationSettings
        Dim BrowseColumnItem1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseColumnItem2 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseColumnItem3 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseColumnItem4 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseColumnItem5 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseColumnItem6 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem
        Dim BrowseDialogLayoutSettings1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialogLayoutSettings = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialogLayoutSettings
        Dim SearchFieldItem1 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim SearchFieldItem2 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim SearchFieldItem3 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim SearchFieldItem4 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim SearchFieldItem5 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim ListPopulationSettings2 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim SearchFieldItem6 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim SearchFieldItem7 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Dim SearchFieldItem8 As MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem = New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem
        Me.ExpenseBindingSource = New MicroFour.StrataFrame.Business.BusinessBindingSource(Me._components)
        Me.ExpenseBO = New FenlaBex.Business.TransactionBO(Me._components)
        Me.IncomeBindingSource = New MicroFour.StrataFrame.Business.BusinessBindingSource(Me._components)
        Me.IncomeBO = New FenlaBex.Business.TransactionBO(Me._components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me._components)
        Me.SelectionBO = New FenlaBex.Business.SelectionBO(Me._components)
        Me.PeriodBO = New FenlaBex.Business.PeriodBO(Me._components)
        Me.TaxYearBO = New FenlaBex.Business.TaxYearBO(Me._components)
        Me.DefaultApplicationTheme1 = New MicroFour.StrataFrame.UI.Windows.Forms.DefaultApplicationTheme(Me._components)
        Me.AccountBO = New FenlaBex.Business.AccountBO(Me._components)
        Me.AccountCodeBindingSource = New MicroFour.StrataFrame.Business.BusinessBindingSource(Me._components)
        Me.ThemedPanelBackgroupd = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.uxTabMain = New Janus.Windows.UI.Tab.UITab
        Me.uxTabPagePeriod = New Janus.Windows.UI.Tab.UITabPage
        Me.ThemedPanelPeriodSelection = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.uxSelectionThemedGroupBox = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.uxCurrentTaxYear = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.uxPeriodSelectionGroup = New FenlaBex.RadioButtonGroup
        Me.uxPeriodMonthChoice = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
        Me.uxPeriodQuarterChoice = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
        Me.uxPeriodYearChoice = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
        Me.uxPeriodYearDisplay = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxPeriodQuarterYear = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxPeriodMonth = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.uxPeriodMonthYear = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.uxPeriodQuarter = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.uxTabPageExpense = New Janus.Windows.UI.Tab.UITabPage
        Me.ExpensesLayoutTable = New System.Windows.Forms.TableLayoutPanel
        Me.ExpenseFilterThemedPanel = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.uxSearchExpenses = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.uxFilterToExpense = New FenlaBex.TextBoxDateWithNull
        Me.uxFilterFromExpense = New FenlaBex.TextBoxDateWithNull
        Me.uxFilterToLabel = New System.Windows.Forms.Label
        Me.uxFilterFromLabel = New System.Windows.Forms.Label
        Me.uxGridExpenses = New Janus.Windows.GridEX.GridEX
        Me.uxTabPageIncome = New Janus.Windows.UI.Tab.UITabPage
        Me.IncomeLayoutTable = New System.Windows.Forms.TableLayoutPanel
        Me.uxGridIncome = New Janus.Windows.GridEX.GridEX
        Me.IncomeFilterThemedPanel = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.uxSearchIncome = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.uxFilterToIncome = New FenlaBex.TextBoxDateWithNull
        Me.uxFilterFromIncome = New FenlaBex.TextBoxDateWithNull
        Me.uxFilterToLabelIncome = New System.Windows.Forms.Label
        Me.uxFilterFromLabelIncome = New System.Windows.Forms.Label
        Me.uxTabPageReport = New Janus.Windows.UI.Tab.UITabPage
        Me.ThemedPanelReports = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.ReportsThemedLinkMenu = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenu
        Me.uxMenuHelp = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.ReportSpacerLabel = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.MainFormButtons1 = New FenlaBex.MainFormButtons
        Me.TabPageExpense = New MicroFour.StrataFrame.UI.Windows.Forms.TabPage
        Me.TabPageIncome = New MicroFour.StrataFrame.UI.Windows.Forms.TabPage
        Me.TabPageReports = New MicroFour.StrataFrame.UI.Windows.Forms.TabPage
        Me.RadioButton6 = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
        Me.RadioButton7 = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
        Me.RadioButton5 = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
        Me.RadioButton8 = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
        Me.TabOrderController1 = New MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController
        Me.MenuStripMain = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedMenuStrip
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileNewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileOpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileSaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.FileBackupMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileRestoreMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.FileExitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CodeMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CodesAccountsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CodesTaxMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolsGstCalculationSheetMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolsSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsReportDesignerMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpLicenseMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpContentsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpIndexMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpSearchMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpAboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpProviderMain = New System.Windows.Forms.HelpProvider
        Me.BrowseDialog1 = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialog(Me._components)
        Me.TransactionSearchBO1 = New FenlaBex.Business.TransactionSearchBO(Me._components)
        Me.ThemedPanelBackgroupd.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.uxTabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxTabMain.SuspendLayout()
        Me.uxTabPagePeriod.SuspendLayout()
        Me.ThemedPanelPeriodSelection.SuspendLayout()
        CType(Me.uxSelectionThemedGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxSelectionThemedGroupBox.SuspendLayout()
        Me.uxPeriodSelectionGroup.SuspendLayout()
        Me.uxTabPageExpense.SuspendLayout()
        Me.ExpensesLayoutTable.SuspendLayout()
        Me.ExpenseFilterThemedPanel.SuspendLayout()
        CType(Me.uxGridExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxTabPageIncome.SuspendLayout()
        Me.IncomeLayoutTable.SuspendLayout()
        CType(Me.uxGridIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IncomeFilterThemedPanel.SuspendLayout()
        Me.uxTabPageReport.SuspendLayout()
        Me.ThemedPanelReports.SuspendLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
        Me.MenuStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExpenseBindingSource
        '
        Me.ExpenseBindingSource.BusinessObject = Me.ExpenseBO
        Me.ExpenseBindingSource.ParentForm = Me
        '
        'ExpenseBO
        '
        Me.ExpenseBO.AllowNullValuesOnNewRow = True
        Me.ExpenseBO.DeleteChildrenConfirmed = False
        Me.ExpenseBO.IncludeInFormSave = False
        Me.ExpenseBO.ManageUIReadOnlyState = False
        Me.ExpenseBO.ParentContainer = Me
        Me.ExpenseBO.SynchronizingObject = Me
        '
        'IncomeBindingSource
        '
        Me.IncomeBindingSource.BusinessObject = Me.IncomeBO
        Me.IncomeBindingSource.ParentForm = Me
        '
        'IncomeBO
        '
        Me.IncomeBO.AllowNullValuesOnNewRow = True
        Me.IncomeBO.DeleteChildrenConfirmed = False
        Me.IncomeBO.IncludeInFormSave = False
        Me.IncomeBO.ManageUIReadOnlyState = False
        Me.IncomeBO.ParentContainer = Me
        Me.IncomeBO.SynchronizingObject = Me
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "LuneOffice2007"
        JanusColorScheme1.Office2007ColorScheme = Janus.Windows.Common.Office2007ColorScheme.Blue
        JanusColorScheme1.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        JanusColorScheme2.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme2.Name = "Office2003"
        JanusColorScheme2.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme2.VisualStyle = Janus.Windows.Common.VisualStyle.Office2003
        JanusColorScheme3.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme3.Name = "XP"
        JanusColorScheme3.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme4.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme4.Name = "Office2007Black"
        JanusColorScheme4.Office2007ColorScheme = Janus.Windows.Common.Office2007ColorScheme.Black
        JanusColorScheme4.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme4.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        JanusColorScheme5.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme5.Name = "Office2007Silver"
        JanusColorScheme5.Office2007ColorScheme = Janus.Windows.Common.Office2007ColorScheme.Blue
        JanusColorScheme5.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme5.VisualStyle = Janus.Windows.Common.VisualStyle.VS2005
        JanusColorScheme6.ActiveCaptionColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(135, Byte), Integer))
        JanusColorScheme6.ActiveCaptionTextColor = System.Drawing.Color.White
        JanusColorScheme6.ControlColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(206, Byte), Integer))
        JanusColorScheme6.ControlDarkColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(135, Byte), Integer))
        JanusColorScheme6.ControlTextColor = System.Drawing.Color.Black
        JanusColorScheme6.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(206, Byte), Integer))
        JanusColorScheme6.GrayTextColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(135, Byte), Integer))
        JanusColorScheme6.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(135, Byte), Integer))
        JanusColorScheme6.HighlightTextColor = System.Drawing.Color.White
        JanusColorScheme6.InfoColor = System.Drawing.Color.White
        JanusColorScheme6.InfoTextColor = System.Drawing.Color.Black
        JanusColorScheme6.MenuColor = System.Drawing.Color.White
        JanusColorScheme6.MenuTextColor = System.Drawing.Color.Black
        JanusColorScheme6.Name = "LuneOffice2007Custom1"
        JanusColorScheme6.Office2007CustomColor = System.Drawing.Color.DodgerBlue
        JanusColorScheme6.UseThemes = False
        JanusColorScheme6.VisualStyle = Janus.Windows.Common.VisualStyle.VS2005
        JanusColorScheme6.WindowColor = System.Drawing.Color.White
        JanusColorScheme6.WindowTextColor = System.Drawing.Color.Black
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme2)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme3)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme4)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme5)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme6)
        Me.VisualStyleManager1.DefaultColorScheme = "LuneOffice2007"
        '
        'SelectionBO
        '
        Me.SelectionBO.AllowNullValuesOnNewRow = True
        Me.SelectionBO.ParentContainer = Me
        Me.SelectionBO.PrimaryKeyIsAutoIncremented = False
        Me.SelectionBO.PrimaryKeyIsUpdatable = True
        Me.SelectionBO.SynchronizingObject = Me
        '
        'PeriodBO
        '
        Me.PeriodBO.ParentContainer = Me
        Me.PeriodBO.SetDirtyOnEdit = False
        Me.PeriodBO.SynchronizingObject = Me
        '
        'TaxYearBO
        '
        Me.TaxYearBO.ManageUIReadOnlyState = False
        Me.TaxYearBO.ParentContainer = Me
        Me.TaxYearBO.PrimaryKeyIsAutoIncremented = False
        Me.TaxYearBO.SynchronizingObject = Me
        '
        'DefaultApplicationTheme1
        '
        Me.DefaultApplicationTheme1.SynchronizingObject = Me
        Me.DefaultApplicationTheme1.Theme = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeName.LuneOffice2007
        '
        'AccountBO
        '
        Me.AccountBO.ParentContainer = Me
        Me.AccountBO.PrimaryKeyIsAutoIncremented = False
        Me.AccountBO.PrimaryKeyIsUpdatable = True
        Me.AccountBO.SynchronizingObject = Me
        '
        'AccountCodeBindingSource
        '
        Me.AccountCodeBindingSource.BusinessObject = Me.AccountBO
        Me.AccountCodeBindingSource.ParentForm = Me
        '
        'ThemedPanelBackgroupd
        '
        Me.ThemedPanelBackgroupd.BackgroundOpacity = 40
        Me.ThemedPanelBackgroupd.Controls.Add(Me.TableLayoutPanel1)
        Me.ThemedPanelBackgroupd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanelBackgroupd.GradientBegin = System.Drawing.Color.DodgerBlue
        Me.ThemedPanelBackgroupd.GradientEnd = System.Drawing.Color.DodgerBlue
        Me.ThemedPanelBackgroupd.Location = New System.Drawing.Point(0, 24)
        Me.ThemedPanelBackgroupd.Name = "ThemedPanelBackgroupd"
        Me.ThemedPanelBackgroupd.Size = New System.Drawing.Size(835, 482)
        Me.ThemedPanelBackgroupd.TabIndex = 19
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanelBackgroupd, -1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.uxTabMain, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.MainFormButtons1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(835, 482)
        Me.TableLayoutPanel1.TabIndex = 21
        Me.TabOrderController1.SetTabOrder(Me.TableLayoutPanel1, -1)
        '
        'uxTabMain
        '
        Me.uxTabMain.BackColor = System.Drawing.Color.Transparent
        Me.uxTabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxTabMain.FlatBorderColor = System.Drawing.SystemColors.ControlDark
        Me.uxTabMain.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxTabMain.ForeColor = System.Drawing.Color.Gray
        Me.HelpProviderMain.SetHelpKeyword(Me.uxTabMain, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.uxTabMain, System.Windows.Forms.HelpNavigator.TopicId)
        Me.uxTabMain.ImageSize = New System.Drawing.Size(24, 24)
        Me.uxTabMain.ItemSize = New System.Drawing.Size(197, 30)
        Me.uxTabMain.Location = New System.Drawing.Point(3, 3)
        Me.uxTabMain.Name = "uxTabMain"
        Me.uxTabMain.Office2007ColorScheme = Janus.Windows.UI.Office2007ColorScheme.Blue
        Me.uxTabMain.PageBorder = Janus.Windows.UI.Tab.PageBorder.None
        Me.HelpProviderMain.SetShowHelp(Me.uxTabMain, True)
        Me.uxTabMain.Size = New System.Drawing.Size(829, 431)
        Me.uxTabMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.uxTabMain.TabIndex = 14
        Me.TabOrderController1.SetTabOrder(Me.uxTabMain, 0)
        Me.uxTabMain.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.uxTabPagePeriod, Me.uxTabPageExpense, Me.uxTabPageIncome, Me.uxTabPageReport})
        Me.uxTabMain.TabStripOffset = 6
        Me.uxTabMain.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2007
        Me.uxTabMain.VisualStyleManager = Me.VisualStyleManager1
        '
        'uxTabPagePeriod
        '
        Me.uxTabPagePeriod.Controls.Add(Me.ThemedPanelPeriodSelection)
        Me.uxTabPagePeriod.Image = CType(resources.GetObject("uxTabPagePeriod.Image"), System.Drawing.Image)
        Me.uxTabPagePeriod.Location = New System.Drawing.Point(0, 37)
        Me.uxTabPagePeriod.Name = "uxTabPagePeriod"
        Me.uxTabPagePeriod.Size = New System.Drawing.Size(829, 394)
        Me.TabOrderController1.SetTabOrder(Me.uxTabPagePeriod, -1)
        Me.uxTabPagePeriod.TabStop = True
        Me.uxTabPagePeriod.Text = "Period Selection"
        '
        'ThemedPanelPeriodSelection
        '
        Me.ThemedPanelPeriodSelection.Controls.Add(Me.uxSelectionThemedGroupBox)
        Me.ThemedPanelPeriodSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanelPeriodSelection.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanelPeriodSelection.Name = "ThemedPanelPeriodSelection"
        Me.ThemedPanelPeriodSelection.Size = New System.Drawing.Size(829, 394)
        Me.ThemedPanelPeriodSelection.TabIndex = 51
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanelPeriodSelection, -1)
        Me.ThemedPanelPeriodSelection.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Background
        '
        'uxSelectionThemedGroupBox
        '
        Me.uxSelectionThemedGroupBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.uxSelectionThemedGroupBox.BackgroundOpacity = 0
        Me.uxSelectionThemedGroupBox.BaseBackgroundColor = System.Drawing.Color.Transparent
        Me.uxSelectionThemedGroupBox.CausesValidation = False
        Me.uxSelectionThemedGroupBox.Controls.Add(Me.uxCurrentTaxYear)
        Me.uxSelectionThemedGroupBox.Controls.Add(Me.Label1)
        Me.uxSelectionThemedGroupBox.Controls.Add(Me.uxPeriodSelectionGroup)
        Me.uxSelectionThemedGroupBox.Controls.Add(Me.uxPeriodYearDisplay)
        Me.uxSelectionThemedGroupBox.Controls.Add(Me.uxPeriodQuarterYear)
        Me.uxSelectionThemedGroupBox.Controls.Add(Me.uxPeriodMonth)
        Me.uxSelectionThemedGroupBox.Controls.Add(Me.uxPeriodMonthYear)
        Me.uxSelectionThemedGroupBox.Controls.Add(Me.uxPeriodQuarter)
        Me.uxSelectionThemedGroupBox.FillBody = False
        Me.uxSelectionThemedGroupBox.Location = New System.Drawing.Point(21, 11)
        Me.uxSelectionThemedGroupBox.Name = "uxSelectionThemedGroupBox"
        Me.uxSelectionThemedGroupBox.ParentContainer = Me
        Me.uxSelectionThemedGroupBox.Size = New System.Drawing.Size(780, 366)
        Me.uxSelectionThemedGroupBox.TabIndex = 51
        Me.TabOrderController1.SetTabOrder(Me.uxSelectionThemedGroupBox, -1)
        Me.uxSelectionThemedGroupBox.TabStop = False
        Me.uxSelectionThemedGroupBox.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Background
        Me.uxSelectionThemedGroupBox.Title = "Period Selection"
        Me.uxSelectionThemedGroupBox.TitleFont = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxSelectionThemedGroupBox.TitleHeight = 30
        Me.uxSelectionThemedGroupBox.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Smoke
        '
        'uxCurrentTaxYear
        '
        Me.uxCurrentTaxYear.BindingField = "TaxYearDisplayWithStarString"
        Me.uxCurrentTaxYear.BusinessObject = Me.SelectionBO
        Me.uxCurrentTaxYear.BusinessObjectEvaluated = True
        Me.uxCurrentTaxYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxCurrentTaxYear.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxCurrentTaxYear.FormattingEnabled = True
        Me.HelpProviderMain.SetHelpKeyword(Me.uxCurrentTaxYear, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.uxCurrentTaxYear, System.Windows.Forms.HelpNavigator.TopicId)
        Me.uxCurrentTaxYear.IgnoreManageReadOnlyState = True
        Me.uxCurrentTaxYear.Location = New System.Drawing.Point(397, 84)
        Me.uxCurrentTaxYear.Name = "uxCurrentTaxYear"
        Me.uxCurrentTaxYear.ParentContainer = Me
        ListPopulationSettings4.BusinessObjectType = "FenlaBex.Business.TaxYearBO, FenlaBex.Business"
        ListPopulationSettings4.DisplayFieldNames.AddRange(New String() {"TaxYearDisplayWithStarString"})
        ListPopulationSettings4.DropDownFormatString = Nothing
        ListPopulationSettings4.FormatString = Nothing
        ListPopulationSettings4.MethodToExecute = "GetAllData"
        ListPopulationSettings4.ValueMember = "TaxYearDisplayWithStarString"
        Me.uxCurrentTaxYear.PopulationDataSourceSettings = ListPopulationSettings4
        Me.uxCurrentTaxYear.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.DataSource
        Me.HelpProviderMain.SetShowHelp(Me.uxCurrentTaxYear, True)
        Me.uxCurrentTaxYear.Size = New System.Drawing.Size(132, 24)
        Me.uxCurrentTaxYear.TabIndex = 48
        Me.TabOrderController1.SetTabOrder(Me.uxCurrentTaxYear, 1)
        Me.uxCurrentTaxYear.TopMostItem.TopMostDescription = "** ALL TAX YEAR(S) **"
        Me.uxCurrentTaxYear.TopMostItem.TopMostValue = "*"
        Me.uxCurrentTaxYear.ValueMemberDataType = MicroFour.StrataFrame.UI.ListValueMemberDataType.Varchar
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(228, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 16)
        Me.Label1.TabIndex = 47
        Me.TabOrderController1.SetTabOrder(Me.Label1, -1)
        Me.Label1.Text = "Current Tax Year (Show)"
        '
        'uxPeriodSelectionGroup
        '
        Me.uxPeriodSelectionGroup.BackColor = System.Drawing.Color.Transparent
        Me.uxPeriodSelectionGroup.BindingField = "ShowAdjustedPeriodFlag"
        Me.uxPeriodSelectionGroup.BusinessObject = Me.SelectionBO
        Me.uxPeriodSelectionGroup.BusinessObjectEvaluated = True
        Me.uxPeriodSelectionGroup.Controls.Add(Me.uxPeriodMonthChoice)
        Me.uxPeriodSelectionGroup.Controls.Add(Me.uxPeriodQuarterChoice)
        Me.uxPeriodSelectionGroup.Controls.Add(Me.uxPeriodYearChoice)
        Me.uxPeriodSelectionGroup.IgnoreManageReadOnlyState = True
        Me.uxPeriodSelectionGroup.Location = New System.Drawing.Point(274, 128)
        Me.uxPeriodSelectionGroup.Name = "uxPeriodSelectionGroup"
        Me.uxPeriodSelectionGroup.Size = New System.Drawing.Size(117, 144)
        Me.uxPeriodSelectionGroup.TabIndex = 46
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodSelectionGroup, -1)
        Me.uxPeriodSelectionGroup.Value = 0
        '
        'uxPeriodMonthChoice
        '
        Me.uxPeriodMonthChoice.Checked = True
        Me.uxPeriodMonthChoice.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodMonthChoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodMonthChoice, "")
        Me.uxPeriodMonthChoice.Location = New System.Drawing.Point(1, 9)
        Me.uxPeriodMonthChoice.MyValue = 0
        Me.uxPeriodMonthChoice.MyValueInitialized = True
        Me.uxPeriodMonthChoice.Name = "uxPeriodMonthChoice"
        Me.uxPeriodMonthChoice.ParentContainer = Me
        Me.HelpProviderMain.SetShowHelp(Me.uxPeriodMonthChoice, True)
        Me.uxPeriodMonthChoice.Size = New System.Drawing.Size(110, 20)
        Me.uxPeriodMonthChoice.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodMonthChoice, 1.2)
        Me.uxPeriodMonthChoice.TabStop = True
        Me.uxPeriodMonthChoice.Text = "Monthly Period"
        '
        'uxPeriodQuarterChoice
        '
        Me.uxPeriodQuarterChoice.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodQuarterChoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodQuarterChoice, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodQuarterChoice, System.Windows.Forms.HelpNavigator.TopicId)
        Me.uxPeriodQuarterChoice.Location = New System.Drawing.Point(1, 58)
        Me.uxPeriodQuarterChoice.MyValue = 1
        Me.uxPeriodQuarterChoice.MyValueInitialized = True
        Me.uxPeriodQuarterChoice.Name = "uxPeriodQuarterChoice"
        Me.uxPeriodQuarterChoice.ParentContainer = Me
        Me.HelpProviderMain.SetShowHelp(Me.uxPeriodQuarterChoice, True)
        Me.uxPeriodQuarterChoice.Size = New System.Drawing.Size(110, 20)
        Me.uxPeriodQuarterChoice.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodQuarterChoice, 1.4)
        Me.uxPeriodQuarterChoice.TabStop = True
        Me.uxPeriodQuarterChoice.Text = "Quarterly Period"
        '
        'uxPeriodYearChoice
        '
        Me.uxPeriodYearChoice.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodYearChoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodYearChoice, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodYearChoice, System.Windows.Forms.HelpNavigator.TopicId)
        Me.uxPeriodYearChoice.Location = New System.Drawing.Point(1, 109)
        Me.uxPeriodYearChoice.MyValue = 2
        Me.uxPeriodYearChoice.MyValueInitialized = True
        Me.uxPeriodYearChoice.Name = "uxPeriodYearChoice"
        Me.uxPeriodYearChoice.ParentContainer = Me
        Me.HelpProviderMain.SetShowHelp(Me.uxPeriodYearChoice, True)
        Me.uxPeriodYearChoice.Size = New System.Drawing.Size(111, 20)
        Me.uxPeriodYearChoice.TabIndex = 2
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodYearChoice, 1.6)
        Me.uxPeriodYearChoice.TabStop = True
        Me.uxPeriodYearChoice.Text = "All Year"
        '
        'uxPeriodYearDisplay
        '
        Me.uxPeriodYearDisplay.BackColor = System.Drawing.Color.Transparent
        Me.uxPeriodYearDisplay.BindingField = "PeriodYear"
        Me.uxPeriodYearDisplay.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxPeriodYearDisplay.BusinessObject = Me.SelectionBO
        Me.uxPeriodYearDisplay.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodYearDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxPeriodYearDisplay.IgnoreManageReadOnlyState = True
        Me.uxPeriodYearDisplay.Location = New System.Drawing.Point(396, 239)
        Me.uxPeriodYearDisplay.Name = "uxPeriodYearDisplay"
        Me.uxPeriodYearDisplay.ParentContainer = Me
        Me.uxPeriodYearDisplay.Size = New System.Drawing.Size(314, 20)
        Me.uxPeriodYearDisplay.TabIndex = 24
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodYearDisplay, -1)
        '
        'uxPeriodQuarterYear
        '
        Me.uxPeriodQuarterYear.BackColor = System.Drawing.Color.Transparent
        Me.uxPeriodQuarterYear.BindingField = "PeriodYear"
        Me.uxPeriodQuarterYear.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxPeriodQuarterYear.BusinessObject = Me.SelectionBO
        Me.uxPeriodQuarterYear.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodQuarterYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxPeriodQuarterYear.IgnoreManageReadOnlyState = True
        Me.uxPeriodQuarterYear.Location = New System.Drawing.Point(535, 187)
        Me.uxPeriodQuarterYear.Name = "uxPeriodQuarterYear"
        Me.uxPeriodQuarterYear.ParentContainer = Me
        Me.uxPeriodQuarterYear.Size = New System.Drawing.Size(144, 24)
        Me.uxPeriodQuarterYear.TabIndex = 45
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodQuarterYear, -1)
        Me.uxPeriodQuarterYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxPeriodMonth
        '
        Me.uxPeriodMonth.BindingField = "PeriodMonthString"
        Me.uxPeriodMonth.BusinessObject = Me.SelectionBO
        Me.uxPeriodMonth.BusinessObjectEvaluated = True
        Me.uxPeriodMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxPeriodMonth.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodMonth.FormattingEnabled = True
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodMonth, "")
        Me.uxPeriodMonth.IgnoreManageReadOnlyState = True
        Me.uxPeriodMonth.Location = New System.Drawing.Point(397, 135)
        Me.uxPeriodMonth.Name = "uxPeriodMonth"
        Me.uxPeriodMonth.ParentContainer = Me
        ListPopulationSettings3.BusinessObjectType = "FenlaBex.Business.PeriodBO, FenlaBex.Business"
        ListPopulationSettings3.DisplayFieldNames.AddRange(New String() {"PeriodMonthString"})
        ListPopulationSettings3.DropDownFormatString = Nothing
        ListPopulationSettings3.FormatString = Nothing
        ListPopulationSettings3.MethodToExecute = "GetAllData"
        ListPopulationSettings3.ValueMember = "PeriodMonthString"
        Me.uxPeriodMonth.PopulationDataSourceSettings = ListPopulationSettings3
        Me.uxPeriodMonth.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.DataSource
        Me.HelpProviderMain.SetShowHelp(Me.uxPeriodMonth, True)
        Me.uxPeriodMonth.Size = New System.Drawing.Size(132, 24)
        Me.uxPeriodMonth.SortDirection = System.Windows.Forms.SortOrder.None
        Me.uxPeriodMonth.Sorted = False
        Me.uxPeriodMonth.TabIndex = 40
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodMonth, 1.3)
        Me.uxPeriodMonth.ValueMemberDataType = MicroFour.StrataFrame.UI.ListValueMemberDataType.Varchar
        '
        'uxPeriodMonthYear
        '
        Me.uxPeriodMonthYear.BackColor = System.Drawing.Color.Transparent
        Me.uxPeriodMonthYear.BindingField = "PeriodYear"
        Me.uxPeriodMonthYear.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.Never
        Me.uxPeriodMonthYear.BusinessObject = Me.SelectionBO
        Me.uxPeriodMonthYear.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodMonthYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxPeriodMonthYear.IgnoreManageReadOnlyState = True
        Me.uxPeriodMonthYear.Location = New System.Drawing.Point(535, 135)
        Me.uxPeriodMonthYear.Name = "uxPeriodMonthYear"
        Me.uxPeriodMonthYear.ParentContainer = Me
        Me.uxPeriodMonthYear.Size = New System.Drawing.Size(144, 24)
        Me.uxPeriodMonthYear.TabIndex = 44
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodMonthYear, -1)
        Me.uxPeriodMonthYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxPeriodQuarter
        '
        Me.uxPeriodQuarter.BindingField = "PeriodQuarterString"
        Me.uxPeriodQuarter.BusinessObject = Me.SelectionBO
        Me.uxPeriodQuarter.BusinessObjectEvaluated = True
        Me.uxPeriodQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxPeriodQuarter.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxPeriodQuarter.FormattingEnabled = True
        Me.HelpProviderMain.SetHelpKeyword(Me.uxPeriodQuarter, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.uxPeriodQuarter, System.Windows.Forms.HelpNavigator.TopicId)
        Me.uxPeriodQuarter.IgnoreManageReadOnlyState = True
        Me.uxPeriodQuarter.Location = New System.Drawing.Point(397, 187)
        Me.uxPeriodQuarter.Name = "uxPeriodQuarter"
        Me.uxPeriodQuarter.ParentContainer = Me
        ListPopulationSettings5.BusinessObjectType = "FenlaBex.Business.PeriodBO, FenlaBex.Business"
        ListPopulationSettings5.DisplayFieldNames.AddRange(New String() {"PeriodMonthString"})
        ListPopulationSettings5.DropDownFormatString = Nothing
        ListPopulationSettings5.FormatString = Nothing
        ListPopulationSettings5.MethodToExecute = "GetAllData"
        ListPopulationSettings5.ValueMember = "PeriodMonthString"
        Me.uxPeriodQuarter.PopulationDataSourceSettings = ListPopulationSettings5
        Me.uxPeriodQuarter.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.DataSource
        Me.HelpProviderMain.SetShowHelp(Me.uxPeriodQuarter, True)
        Me.uxPeriodQuarter.Size = New System.Drawing.Size(132, 24)
        Me.uxPeriodQuarter.TabIndex = 41
        Me.TabOrderController1.SetTabOrder(Me.uxPeriodQuarter, 1.5)
        Me.uxPeriodQuarter.ValueMemberDataType = MicroFour.StrataFrame.UI.ListValueMemberDataType.Varchar
        '
        'uxTabPageExpense
        '
        Me.uxTabPageExpense.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.uxTabPageExpense.Controls.Add(Me.ExpensesLayoutTable)
        Me.uxTabPageExpense.Image = CType(resources.GetObject("uxTabPageExpense.Image"), System.Drawing.Image)
        Me.uxTabPageExpense.Location = New System.Drawing.Point(0, 37)
        Me.uxTabPageExpense.Name = "uxTabPageExpense"
        Me.uxTabPageExpense.Size = New System.Drawing.Size(829, 394)
        Me.TabOrderController1.SetTabOrder(Me.uxTabPageExpense, -1)
        Me.uxTabPageExpense.TabStop = True
        Me.uxTabPageExpense.Text = "Expense"
        '
        'ExpensesLayoutTable
        '
        Me.ExpensesLayoutTable.BackColor = System.Drawing.Color.Transparent
        Me.ExpensesLayoutTable.ColumnCount = 1
        Me.ExpensesLayoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.ExpensesLayoutTable.Controls.Add(Me.ExpenseFilterThemedPanel, 0, 0)
        Me.ExpensesLayoutTable.Controls.Add(Me.uxGridExpenses, 0, 1)
        Me.ExpensesLayoutTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExpensesLayoutTable.Location = New System.Drawing.Point(0, 0)
        Me.ExpensesLayoutTable.Margin = New System.Windows.Forms.Padding(0)
        Me.ExpensesLayoutTable.Name = "ExpensesLayoutTable"
        Me.ExpensesLayoutTable.RowCount = 2
        Me.ExpensesLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.ExpensesLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExpensesLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.ExpensesLayoutTable.Size = New System.Drawing.Size(829, 394)
        Me.ExpensesLayoutTable.TabIndex = 50
        Me.TabOrderController1.SetTabOrder(Me.ExpensesLayoutTable, -1)
        '
        'ExpenseFilterThemedPanel
        '
        Me.ExpenseFilterThemedPanel.Controls.Add(Me.uxSearchExpenses)
        Me.ExpenseFilterThemedPanel.Controls.Add(Me.uxFilterToExpense)
        Me.ExpenseFilterThemedPanel.Controls.Add(Me.uxFilterFromExpense)
        Me.ExpenseFilterThemedPanel.Controls.Add(Me.uxFilterToLabel)
        Me.ExpenseFilterThemedPanel.Controls.Add(Me.uxFilterFromLabel)
        Me.ExpenseFilterThemedPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExpenseFilterThemedPanel.Location = New System.Drawing.Point(0, 0)
        Me.ExpenseFilterThemedPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ExpenseFilterThemedPanel.Name = "ExpenseFilterThemedPanel"
        Me.ExpenseFilterThemedPanel.Size = New System.Drawing.Size(829, 57)
        Me.ExpenseFilterThemedPanel.TabIndex = 11
        Me.TabOrderController1.SetTabOrder(Me.ExpenseFilterThemedPanel, -1)
        '
        'uxSearchExpenses
        '
        Me.uxSearchExpenses.Font = New System.Drawing.Font("Geneva", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxSearchExpenses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxSearchExpenses.Location = New System.Drawing.Point(363, 14)
        Me.uxSearchExpenses.Name = "uxSearchExpenses"
        Me.uxSearchExpenses.ParentContainer = Me
        Me.uxSearchExpenses.Size = New System.Drawing.Size(96, 28)
        Me.uxSearchExpenses.TabIndex = 61
        Me.TabOrderController1.SetTabOrder(Me.uxSearchExpenses, 2.3)
        Me.uxSearchExpenses.Text = "&Search"
        '
        'uxFilterToExpense
        '
        Me.uxFilterToExpense.BindingEditable = True
        Me.uxFilterToExpense.BindingField = "EndDateFullMonth"
        Me.uxFilterToExpense.BindingFormat = "{0:d-MMM-yyyy}"
        Me.uxFilterToExpense.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
        Me.uxFilterToExpense.BusinessObject = Me.SelectionBO
        Me.uxFilterToExpense.BusinessObjectEvaluated = True
        Me.uxFilterToExpense.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProviderMain.SetHelpKeyword(Me.uxFilterToExpense, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.uxFilterToExpense, System.Windows.Forms.HelpNavigator.TopicId)
        Me.uxFilterToExpense.IgnoreManageReadOnlyState = True
        Me.uxFilterToExpense.Location = New System.Drawing.Point(221, 17)
        Me.uxFilterToExpense.Name = "uxFilterToExpense"
        Me.HelpProviderMain.SetShowHelp(Me.uxFilterToExpense, True)
        Me.uxFilterToExpense.Size = New System.Drawing.Size(100, 22)
        Me.uxFilterToExpense.TabIndex = 55
        Me.TabOrderController1.SetTabOrder(Me.uxFilterToExpense, 2.2)
        Me.uxFilterToExpense.Text = "01-Jan-1970"
        '
        'uxFilterFromExpense
        '
        Me.uxFilterFromExpense.BindingEditable = True
        Me.uxFilterFromExpense.BindingField = "StartDateFullMonth"
        Me.uxFilterFromExpense.BindingFormat = "{0:d-MMM-yyyy}"
        Me.uxFilterFromExpense.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
        Me.uxFilterFromExpense.BusinessObject = Me.SelectionBO
        Me.uxFilterFromExpense.BusinessObjectEvaluated = True
        Me.uxFilterFromExpense.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProviderMain.SetHelpKeyword(Me.uxFilterFromExpense, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.uxFilterFromExpense, System.Windows.Forms.HelpNavigator.TopicId)
        Me.uxFilterFromExpense.IgnoreManageReadOnlyState = True
        Me.uxFilterFromExpense.Location = New System.Drawing.Point(96, 17)
        Me.uxFilterFromExpense.Name = "uxFilterFromExpense"
        Me.HelpProviderMain.SetShowHelp(Me.uxFilterFromExpense, True)
        Me.uxFilterFromExpense.Size = New System.Drawing.Size(100, 22)
        Me.uxFilterFromExpense.TabIndex = 54
        Me.TabOrderController1.SetTabOrder(Me.uxFilterFromExpense, 2.1)
        Me.uxFilterFromExpense.Text = "01-Jan-1970"
        '
        'uxFilterToLabel
        '
        Me.uxFilterToLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxFilterToLabel.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxFilterToLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxFilterToLabel.Location = New System.Drawing.Point(200, 20)
        Me.uxFilterToLabel.Name = "uxFilterToLabel"
        Me.uxFilterToLabel.Size = New System.Drawing.Size(19, 16)
        Me.uxFilterToLabel.TabIndex = 53
        Me.TabOrderController1.SetTabOrder(Me.uxFilterToLabel, -1)
        Me.uxFilterToLabel.Text = "To"
        Me.uxFilterToLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxFilterFromLabel
        '
        Me.uxFilterFromLabel.BackColor = System.Drawing.Color.Transparent
        Me.uxFilterFromLabel.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxFilterFromLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxFilterFromLabel.Location = New System.Drawing.Point(20, 20)
        Me.uxFilterFromLabel.Name = "uxFilterFromLabel"
        Me.uxFilterFromLabel.Size = New System.Drawing.Size(75, 16)
        Me.uxFilterFromLabel.TabIndex = 52
        Me.TabOrderController1.SetTabOrder(Me.uxFilterFromLabel, -1)
        Me.uxFilterFromLabel.Text = "Date. From"
        Me.uxFilterFromLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxGridExpenses
        '
        Me.uxGridExpenses.AllowColumnDrag = False
        Me.uxGridExpenses.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.uxGridExpenses.AlternatingColors = True
        Me.uxGridExpenses.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.uxGridExpenses.BackColor = System.Drawing.Color.WhiteSmoke
        Me.uxGridExpenses.ColumnAutoResize = True
        Me.uxGridExpenses.ColumnAutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.DataAndHeader
        Me.uxGridExpenses.DataSource = Me.ExpenseBindingSource
        Me.uxGridExpenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxGridExpenses.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.uxGridExpenses.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.uxGridExpenses.GridLineColor = System.Drawing.SystemColors.ControlLight
        Me.uxGridExpenses.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.uxGridExpenses.GroupByBoxVisible = False
        Me.HelpProviderMain.SetHelpKeyword(Me.uxGridExpenses, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.uxGridExpenses, System.Windows.Forms.HelpNavigator.TopicId)
        Me.uxGridExpenses.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        GridEXLayout3.Key = "Layout_CommonWriteOff"
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        GridEXLayout1.Key = "Layout_Expense_Commom"
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        GridEXLayout2.Key = "Layout_Expense_StandardCostCodeSplit"
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        GridEXLayout4.DataSource = Me.ExpenseBindingSource
        GridEXLayout4.IsCurrentLayout = True
        GridEXLayout4.Key = "Layout_YearCodeCostCenter"
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.uxGridExpenses.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEXLayout3, GridEXLayout1, GridEXLayout2, GridEXLayout4})
        Me.uxGridExpenses.Location = New System.Drawing.Point(0, 57)
        Me.uxGridExpenses.Margin = New System.Windows.Forms.Padding(0)
        Me.uxGridExpenses.Name = "uxGridExpenses"
        Me.uxGridExpenses.Office2007ColorScheme = Janus.Windows.GridEX.Office2007ColorScheme.Blue
        Me.uxGridExpenses.RecordNavigator = True
        Me.uxGridExpenses.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.uxGridExpenses.SelectedFormatStyle.ForeColor = System.Drawing.Color.Empty
        Me.uxGridExpenses.SettingsKey = "uxGridExpenses"
        Me.HelpProviderMain.SetShowHelp(Me.uxGridExpenses, True)
        Me.uxGridExpenses.Size = New System.Drawing.Size(829, 337)
        Me.uxGridExpenses.TabIndex = 8
        Me.TabOrderController1.SetTabOrder(Me.uxGridExpenses, 2.4)
        Me.uxGridExpenses.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
        Me.uxGridExpenses.TotalRowFormatStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.uxGridExpenses.TotalRowFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.uxGridExpenses.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.TopFixed
        Me.uxGridExpenses.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.uxGridExpenses.VisualStyleManager = Me.VisualStyleManager1
        '
        'uxTabPageIncome
        '
        Me.uxTabPageIncome.Controls.Add(Me.IncomeLayoutTable)
        Me.uxTabPageIncome.Image = CType(resources.GetObject("uxTabPageIncome.Image"), System.Drawing.Image)
        Me.uxTabPageIncome.Location = New System.Drawing.Point(0, 37)
        Me.uxTabPageIncome.Name = "uxTabPageIncome"
        Me.uxTabPageIncome.Size = New System.Drawing.Size(829, 394)
        Me.TabOrderController1.SetTabOrder(Me.uxTabPageIncome, -1)
        Me.uxTabPageIncome.TabStop = True
        Me.uxTabPageIncome.Text = "Income"
        '
        'IncomeLayoutTable
        '
        Me.IncomeLayoutTable.BackColor = System.Drawing.Color.Transparent
        Me.IncomeLayoutTable.ColumnCount = 1
        Me.IncomeLayoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.IncomeLayoutTable.Controls.Add(Me.uxGridIncome, 0, 1)
        Me.IncomeLayoutTable.Controls.Add(Me.IncomeFilterThemedPanel, 0, 0)
        Me.IncomeLayoutTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IncomeLayoutTable.Location = New System.Drawing.Point(0, 0)
        Me.IncomeLayoutTable.Margin = New System.Windows.Forms.Padding(0)
        Me.IncomeLayoutTable.Name = "IncomeLayoutTable"
        Me.IncomeLayoutTable.RowCount = 2
        Me.IncomeLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.IncomeLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.IncomeLayoutTable.Size = New System.Drawing.Size(829, 394)
        Me.IncomeLayoutTable.TabIndex = 51
        Me.TabOrderController1.SetTabOrder(Me.IncomeLayoutTable, -1)
        '
        'uxGridIncome
        '
        Me.uxGridIncome.AllowColumnDrag = False
        Me.uxGridIncome.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.uxGridIncome.AlternatingColors = True
        Me.uxGridIncome.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.uxGridIncome.BackColor = System.Drawing.Color.WhiteSmoke
        Me.uxGridIncome.ColumnAutoResize = True
        Me.uxGridIncome.ColumnAutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.DataAndHeader
        Me.uxGridIncome.DataSource = Me.IncomeBindingSource
        Me.uxGridIncome.DefaultFilterRowComparison = Janus.Windows.GridEX.FilterConditionOperator.Equal
        Me.uxGridIncome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxGridIncome.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.uxGridIncome.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.uxGridIncome.GridLineColor = System.Drawing.SystemColors.ControlLight
        Me.uxGridIncome.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.uxGridIncome.GroupByBoxVisible = False
        Me.uxGridIncome.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        GridEXLayout5.DataSource = Me.IncomeBindingSource
        GridEXLayout5.IsCurrentLayout = True
        GridEXLayout5.Key = "Layout_CommonWriteOff"
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.uxGridIncome.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEXLayout5})
        Me.uxGridIncome.Location = New System.Drawing.Point(0, 57)
        Me.uxGridIncome.Margin = New System.Windows.Forms.Padding(0)
        Me.uxGridIncome.Name = "uxGridIncome"
        Me.uxGridIncome.Office2007ColorScheme = Janus.Windows.GridEX.Office2007ColorScheme.Blue
        Me.uxGridIncome.RecordNavigator = True
        Me.uxGridIncome.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.uxGridIncome.SelectedFormatStyle.ForeColor = System.Drawing.Color.Empty
        Me.uxGridIncome.Size = New System.Drawing.Size(829, 337)
        Me.uxGridIncome.TabIndex = 9
        Me.TabOrderController1.SetTabOrder(Me.uxGridIncome, 3.4)
        Me.uxGridIncome.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
        Me.uxGridIncome.TotalRowFormatStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.uxGridIncome.TotalRowFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.uxGridIncome.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.TopFixed
        Me.uxGridIncome.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.uxGridIncome.VisualStyleManager = Me.VisualStyleManager1
        '
        'IncomeFilterThemedPanel
        '
        Me.IncomeFilterThemedPanel.Controls.Add(Me.uxSearchIncome)
        Me.IncomeFilterThemedPanel.Controls.Add(Me.uxFilterToIncome)
        Me.IncomeFilterThemedPanel.Controls.Add(Me.uxFilterFromIncome)
        Me.IncomeFilterThemedPanel.Controls.Add(Me.uxFilterToLabelIncome)
        Me.IncomeFilterThemedPanel.Controls.Add(Me.uxFilterFromLabelIncome)
        Me.IncomeFilterThemedPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IncomeFilterThemedPanel.Location = New System.Drawing.Point(0, 0)
        Me.IncomeFilterThemedPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.IncomeFilterThemedPanel.Name = "IncomeFilterThemedPanel"
        Me.IncomeFilterThemedPanel.Size = New System.Drawing.Size(829, 57)
        Me.IncomeFilterThemedPanel.TabIndex = 9
        Me.TabOrderController1.SetTabOrder(Me.IncomeFilterThemedPanel, -1)
        '
        'uxSearchIncome
        '
        Me.uxSearchIncome.Font = New System.Drawing.Font("Geneva", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxSearchIncome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxSearchIncome.Location = New System.Drawing.Point(363, 14)
        Me.uxSearchIncome.Name = "uxSearchIncome"
        Me.uxSearchIncome.ParentContainer = Me
        Me.uxSearchIncome.Size = New System.Drawing.Size(96, 28)
        Me.uxSearchIncome.TabIndex = 60
        Me.TabOrderController1.SetTabOrder(Me.uxSearchIncome, 3.3)
        Me.uxSearchIncome.Text = "&Search"
        '
        'uxFilterToIncome
        '
        Me.uxFilterToIncome.BindingEditable = True
        Me.uxFilterToIncome.BindingField = "EndDateFullMonth"
        Me.uxFilterToIncome.BindingFormat = "{0:d-MMM-yyyy}"
        Me.uxFilterToIncome.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
        Me.uxFilterToIncome.BusinessObject = Me.SelectionBO
        Me.uxFilterToIncome.BusinessObjectEvaluated = True
        Me.uxFilterToIncome.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxFilterToIncome.IgnoreManageReadOnlyState = True
        Me.uxFilterToIncome.Location = New System.Drawing.Point(221, 17)
        Me.uxFilterToIncome.Name = "uxFilterToIncome"
        Me.uxFilterToIncome.Size = New System.Drawing.Size(100, 22)
        Me.uxFilterToIncome.TabIndex = 59
        Me.TabOrderController1.SetTabOrder(Me.uxFilterToIncome, 3.2)
        Me.uxFilterToIncome.Text = "01-Jan-1970"
        '
        'uxFilterFromIncome
        '
        Me.uxFilterFromIncome.BindingEditable = True
        Me.uxFilterFromIncome.BindingField = "StartDateFullMonth"
        Me.uxFilterFromIncome.BindingFormat = "{0:d-MMM-yyyy}"
        Me.uxFilterFromIncome.BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnValidation
        Me.uxFilterFromIncome.BusinessObject = Me.SelectionBO
        Me.uxFilterFromIncome.BusinessObjectEvaluated = True
        Me.uxFilterFromIncome.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxFilterFromIncome.IgnoreManageReadOnlyState = True
        Me.uxFilterFromIncome.Location = New System.Drawing.Point(96, 17)
        Me.uxFilterFromIncome.Name = "uxFilterFromIncome"
        Me.uxFilterFromIncome.Size = New System.Drawing.Size(100, 22)
        Me.uxFilterFromIncome.TabIndex = 58
        Me.TabOrderController1.SetTabOrder(Me.uxFilterFromIncome, 3.1)
        Me.uxFilterFromIncome.Text = "01-Jan-1970"
        '
        'uxFilterToLabelIncome
        '
        Me.uxFilterToLabelIncome.BackColor = System.Drawing.Color.Transparent
        Me.uxFilterToLabelIncome.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxFilterToLabelIncome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxFilterToLabelIncome.Location = New System.Drawing.Point(200, 20)
        Me.uxFilterToLabelIncome.Name = "uxFilterToLabelIncome"
        Me.uxFilterToLabelIncome.Size = New System.Drawing.Size(19, 16)
        Me.uxFilterToLabelIncome.TabIndex = 57
        Me.TabOrderController1.SetTabOrder(Me.uxFilterToLabelIncome, -1)
        Me.uxFilterToLabelIncome.Text = "To"
        Me.uxFilterToLabelIncome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxFilterFromLabelIncome
        '
        Me.uxFilterFromLabelIncome.BackColor = System.Drawing.Color.Transparent
        Me.uxFilterFromLabelIncome.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxFilterFromLabelIncome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uxFilterFromLabelIncome.Location = New System.Drawing.Point(20, 20)
        Me.uxFilterFromLabelIncome.Name = "uxFilterFromLabelIncome"
        Me.uxFilterFromLabelIncome.Size = New System.Drawing.Size(75, 16)
        Me.uxFilterFromLabelIncome.TabIndex = 56
        Me.TabOrderController1.SetTabOrder(Me.uxFilterFromLabelIncome, -1)
        Me.uxFilterFromLabelIncome.Text = "Date. From"
        Me.uxFilterFromLabelIncome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxTabPageReport
        '
        Me.uxTabPageReport.Controls.Add(Me.ThemedPanelReports)
        Me.uxTabPageReport.Image = CType(resources.GetObject("uxTabPageReport.Image"), System.Drawing.Image)
        Me.uxTabPageReport.Location = New System.Drawing.Point(0, 37)
        Me.uxTabPageReport.Name = "uxTabPageReport"
        Me.uxTabPageReport.Size = New System.Drawing.Size(829, 394)
        Me.TabOrderController1.SetTabOrder(Me.uxTabPageReport, -1)
        Me.uxTabPageReport.TabStop = True
        Me.uxTabPageReport.Text = "Reports"
        '
        'ThemedPanelReports
        '
        Me.ThemedPanelReports.Controls.Add(Me.ThemedGroupBox1)
        Me.ThemedPanelReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanelReports.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanelReports.Name = "ThemedPanelReports"
        Me.ThemedPanelReports.Size = New System.Drawing.Size(829, 394)
        Me.ThemedPanelReports.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.ThemedPanelReports, -1)
        Me.ThemedPanelReports.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Background
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.AutoSize = True
        Me.ThemedGroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ThemedGroupBox1.BackgroundOpacity = 100
        Me.ThemedGroupBox1.BaseBackgroundColor = System.Drawing.Color.Transparent
        Me.ThemedGroupBox1.CausesValidation = False
        Me.ThemedGroupBox1.Controls.Add(Me.ReportsThemedLinkMenu)
        Me.ThemedGroupBox1.Controls.Add(Me.uxMenuHelp)
        Me.ThemedGroupBox1.Controls.Add(Me.ReportSpacerLabel)
        Me.ThemedGroupBox1.FillBody = False
        Me.HelpProviderMain.SetHelpKeyword(Me.ThemedGroupBox1, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.ThemedGroupBox1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(21, 11)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.HelpProviderMain.SetShowHelp(Me.ThemedGroupBox1, True)
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(780, 366)
        Me.ThemedGroupBox1.TabIndex = 52
        Me.TabOrderController1.SetTabOrder(Me.ThemedGroupBox1, -1)
        Me.ThemedGroupBox1.TabStop = False
        Me.ThemedGroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Background
        Me.ThemedGroupBox1.Title = "Reports"
        Me.ThemedGroupBox1.TitleFont = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemedGroupBox1.TitleHeight = 30
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Smoke
        '
        'ReportsThemedLinkMenu
        '
        Me.ReportsThemedLinkMenu.AutoScroll = True
        Me.ReportsThemedLinkMenu.BackColor = System.Drawing.Color.Transparent
        Me.ReportsThemedLinkMenu.BackgroundStyle = MicroFour.StrataFrame.UI.Windows.Forms.BackgroundStyles.None
        Me.ReportsThemedLinkMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportsThemedLinkMenu.Font = New System.Drawing.Font("Geneva", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProviderMain.SetHelpKeyword(Me.ReportsThemedLinkMenu, "")
        Me.HelpProviderMain.SetHelpNavigator(Me.ReportsThemedLinkMenu, System.Windows.Forms.HelpNavigator.TopicId)
        Me.ReportsThemedLinkMenu.ItemBackNormalBackground = True
        Me.ReportsThemedLinkMenu.ItemHeight = 21
        Me.ReportsThemedLinkMenu.ItemRenderStyle = MicroFour.StrataFrame.UI.Windows.Forms.LinkMenuItemRenderStyle.Popup
        Me.ReportsThemedLinkMenu.ItemRowPaddingY = 1
        Me.ReportsThemedLinkMenu.ItemTextPaddingX = 24
        Me.ReportsThemedLinkMenu.LinkedPanelManager = Nothing
        Me.ReportsThemedLinkMenu.Location = New System.Drawing.Point(2, 35)
        Me.ReportsThemedLinkMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.ReportsThemedLinkMenu.Name = "ReportsThemedLinkMenu"
        Me.ReportsThemedLinkMenu.SeparatorHeight = 0
        Me.ReportsThemedLinkMenu.ShowBorder = False
        Me.HelpProviderMain.SetShowHelp(Me.ReportsThemedLinkMenu, True)
        Me.ReportsThemedLinkMenu.Size = New System.Drawing.Size(776, 281)
        Me.ReportsThemedLinkMenu.SubItemBackgroundGradientEnd = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ReportsThemedLinkMenu.SubItemHeight = 18
        Me.ReportsThemedLinkMenu.SubItemMarginX = 20
        Me.ReportsThemedLinkMenu.TabIndex = 0
        Me.TabOrderController1.SetTabOrder(Me.ReportsThemedLinkMenu, 4.1)
        Me.ReportsThemedLinkMenu.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Background
        '
        'uxMenuHelp
        '
        Me.uxMenuHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.uxMenuHelp.Font = New System.Drawing.Font("Geneva", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxMenuHelp.ForeColor = System.Drawing.Color.DimGray
        Me.uxMenuHelp.IgnoreManageReadOnlyState = True
        Me.uxMenuHelp.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.uxMenuHelp.Location = New System.Drawing.Point(2, 316)
        Me.uxMenuHelp.Name = "uxMenuHelp"
        Me.uxMenuHelp.ParentContainer = Me
        Me.uxMenuHelp.Size = New System.Drawing.Size(776, 48)
        Me.uxMenuHelp.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.uxMenuHelp, -1)
        Me.uxMenuHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReportSpacerLabel
        '
        Me.ReportSpacerLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ReportSpacerLabel.IgnoreManageReadOnlyState = True
        Me.ReportSpacerLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ReportSpacerLabel.Location = New System.Drawing.Point(2, 18)
        Me.ReportSpacerLabel.Name = "ReportSpacerLabel"
        Me.ReportSpacerLabel.ParentContainer = Me
        Me.ReportSpacerLabel.Size = New System.Drawing.Size(776, 17)
        Me.ReportSpacerLabel.TabIndex = 2
        Me.TabOrderController1.SetTabOrder(Me.ReportSpacerLabel, -1)
        Me.ReportSpacerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainFormButtons1
        '
        Me.MainFormButtons1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainFormButtons1.Location = New System.Drawing.Point(3, 440)
        Me.MainFormButtons1.Name = "MainFormButtons1"
        Me.MainFormButtons1.Size = New System.Drawing.Size(829, 39)
        Me.MainFormButtons1.TabIndex = 15
        Me.TabOrderController1.SetTabOrder(Me.MainFormButtons1, -1)
        '
        'TabPageExpense
        '
        Me.TabPageExpense.BackColor = System.Drawing.Color.Transparent
        Me.TabPageExpense.Location = New System.Drawing.Point(4, 37)
        Me.TabPageExpense.Name = "TabPageExpense"
        Me.TabPageExpense.ParentContainer = Me
        Me.TabPageExpense.Size = New System.Drawing.Size(754, 150)
        Me.TabPageExpense.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.TabPageExpense, -1)
        Me.TabPageExpense.Text = "Expense"
        '
        'TabPageIncome
        '
        Me.TabPageIncome.Location = New System.Drawing.Point(4, 37)
        Me.TabPageIncome.Name = "TabPageIncome"
        Me.TabPageIncome.ParentContainer = Me
        Me.TabPageIncome.Size = New System.Drawing.Size(754, 150)
        Me.TabPageIncome.TabIndex = 2
        Me.TabOrderController1.SetTabOrder(Me.TabPageIncome, -1)
        Me.TabPageIncome.Text = "Income"
        '
        'TabPageReports
        '
        Me.TabPageReports.BackColor = System.Drawing.Color.Transparent
        Me.TabPageReports.Location = New System.Drawing.Point(4, 37)
        Me.TabPageReports.Name = "TabPageReports"
        Me.TabPageReports.ParentContainer = Me
        Me.TabPageReports.Size = New System.Drawing.Size(754, 150)
        Me.TabPageReports.TabIndex = 3
        Me.TabOrderController1.SetTabOrder(Me.TabPageReports, -1)
        Me.TabPageReports.Text = "Reports"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(0, 24)
        Me.RadioButton6.MyValue = 2
        Me.RadioButton6.MyValueInitialized = True
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.ParentContainer = Me
        Me.RadioButton6.Size = New System.Drawing.Size(104, 24)
        Me.RadioButton6.TabIndex = 1
        Me.TabOrderController1.SetTabOrder(Me.RadioButton6, -1)
        Me.RadioButton6.Text = "Quarterly"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(0, 24)
        Me.RadioButton7.MyValue = 3
        Me.RadioButton7.MyValueInitialized = True
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.ParentContainer = Me
        Me.RadioButton7.Size = New System.Drawing.Size(104, 24)
        Me.RadioButton7.TabIndex = 2
        Me.TabOrderController1.SetTabOrder(Me.RadioButton7, -1)
        Me.RadioButton7.Text = "Quarterly"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(0, 24)
        Me.RadioButton5.MyValue = 3
        Me.RadioButton5.MyValueInitialized = True
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.ParentContainer = Me
        Me.RadioButton5.Size = New System.Drawing.Size(104, 24)
        Me.RadioButton5.TabIndex = 2
        Me.TabOrderController1.SetTabOrder(Me.RadioButton5, -1)
        Me.RadioButton5.Text = "Quarterly"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(0, 24)
        Me.RadioButton8.MyValue = 4
        Me.RadioButton8.MyValueInitialized = True
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.ParentContainer = Me
        Me.RadioButton8.Size = New System.Drawing.Size(104, 24)
        Me.RadioButton8.TabIndex = 3
        Me.TabOrderController1.SetTabOrder(Me.RadioButton8, -1)
        Me.RadioButton8.Text = "Quarterly"
        '
        'MenuStripMain
        '
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.CodeMenuItem, Me.ToolsMenuItem, Me.HelpMenuItem})
        Me.MenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripMain.Name = "MenuStripMain"
        Me.MenuStripMain.Size = New System.Drawing.Size(835, 24)
        Me.MenuStripMain.TabIndex = 20
        Me.TabOrderController1.SetTabOrder(Me.MenuStripMain, -1)
        Me.MenuStripMain.Text = "MenuStrip1"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNewMenuItem, Me.FileOpenMenuItem, Me.FileSaveAsMenuItem, Me.ToolStripSeparator1, Me.FileBackupMenuItem, Me.FileRestoreMenuItem, Me.toolStripSeparator10, Me.FileExitMenuItem})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileMenuItem.Text = "&File"
        '
        'FileNewMenuItem
        '
        Me.FileNewMenuItem.Image = Global.Licensing.CommonIcons.data_new
        Me.FileNewMenuItem.Name = "FileNewMenuItem"
        Me.FileNewMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.FileNewMenuItem.Text = "&New Record"
        '
        'FileOpenMenuItem
        '
        Me.FileOpenMenuItem.Image = Global.Licensing.CommonIcons.data
        Me.FileOpenMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FileOpenMenuItem.Name = "FileOpenMenuItem"
        Me.FileOpenMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.FileOpenMenuItem.Text = "&Open Record..."
        Me.FileOpenMenuItem.Visible = False
        '
        'FileSaveAsMenuItem
        '
        Me.FileSaveAsMenuItem.Image = Global.Licensing.CommonIcons.data_copy
        Me.FileSaveAsMenuItem.Name = "FileSaveAsMenuItem"
        Me.FileSaveAsMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.FileSaveAsMenuItem.Text = "Save &As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(152, 6)
        '
        'FileBackupMenuItem
        '
        Me.FileBackupMenuItem.Image = Global.Licensing.CommonIcons.data_out
        Me.FileBackupMenuItem.Name = "FileBackupMenuItem"
        Me.FileBackupMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.FileBackupMenuItem.Text = "Backup DB..."
        '
        'FileRestoreMenuItem
        '
        Me.FileRestoreMenuItem.Image = Global.Licensing.CommonIcons.data_into
        Me.FileRestoreMenuItem.Name = "FileRestoreMenuItem"
        Me.FileRestoreMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.FileRestoreMenuItem.Text = "Restore DB..."
        Me.FileRestoreMenuItem.ToolTipText = "Backup the database for safe keeping"
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(152, 6)
        '
        'FileExitMenuItem
        '
        Me.FileExitMenuItem.Image = CType(resources.GetObject("FileExitMenuItem.Image"), System.Drawing.Image)
        Me.FileExitMenuItem.Name = "FileExitMenuItem"
        Me.FileExitMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.FileExitMenuItem.Text = "Exit"
        '
        'CodeMenuItem
        '
        Me.CodeMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CodesAccountsMenuItem, Me.CodesTaxMenuItem})
        Me.CodeMenuItem.Name = "CodeMenuItem"
        Me.CodeMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.CodeMenuItem.Text = "&Code"
        '
        'CodesAccountsMenuItem
        '
        Me.CodesAccountsMenuItem.Image = CType(resources.GetObject("CodesAccountsMenuItem.Image"), System.Drawing.Image)
        Me.CodesAccountsMenuItem.Name = "CodesAccountsMenuItem"
        Me.CodesAccountsMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CodesAccountsMenuItem.Text = "&Account Code"
        '
        'CodesTaxMenuItem
        '
        Me.CodesTaxMenuItem.Image = CType(resources.GetObject("CodesTaxMenuItem.Image"), System.Drawing.Image)
        Me.CodesTaxMenuItem.Name = "CodesTaxMenuItem"
        Me.CodesTaxMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CodesTaxMenuItem.Text = "&Cost Centre"
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolsGstCalculationSheetMenuItem, Me.ToolStripSeparator2, Me.ToolsSettingsMenuItem, Me.ToolsReportDesignerMenuItem})
        Me.ToolsMenuItem.Name = "ToolsMenuItem"
        Me.ToolsMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsMenuItem.Text = "&Tools"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SearchToolStripMenuItem.Text = "Search..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(176, 6)
        '
        'ToolsGstCalculationSheetMenuItem
        '
        Me.ToolsGstCalculationSheetMenuItem.Image = Global.Licensing.CommonIcons.form_red
        Me.ToolsGstCalculationSheetMenuItem.Name = "ToolsGstCalculationSheetMenuItem"
        Me.ToolsGstCalculationSheetMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ToolsGstCalculationSheetMenuItem.Text = "GST Calculation &Sheet"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(176, 6)
        '
        'ToolsSettingsMenuItem
        '
        Me.ToolsSettingsMenuItem.Image = CType(resources.GetObject("ToolsSettingsMenuItem.Image"), System.Drawing.Image)
        Me.ToolsSettingsMenuItem.Name = "ToolsSettingsMenuItem"
        Me.ToolsSettingsMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ToolsSettingsMenuItem.Text = "&Settings..."
        '
        'ToolsReportDesignerMenuItem
        '
        Me.ToolsReportDesignerMenuItem.CheckOnClick = True
        Me.ToolsReportDesignerMenuItem.Name = "ToolsReportDesignerMenuItem"
        Me.ToolsReportDesignerMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ToolsReportDesignerMenuItem.Text = "&Report Designer"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpLicenseMenuItem, Me.ToolStripSeparator4, Me.HelpContentsMenuItem, Me.HelpIndexMenuItem, Me.HelpSearchMenuItem, Me.toolStripSeparator13, Me.HelpAboutMenuItem})
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpMenuItem.Text = "&Help"
        '
        'HelpLicenseMenuItem
        '
        Me.HelpLicenseMenuItem.Image = Global.Licensing.CommonIcons.key
        Me.HelpLicenseMenuItem.Name = "HelpLicenseMenuItem"
        Me.HelpLicenseMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.HelpLicenseMenuItem.Text = "&License"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(118, 6)
        '
        'HelpContentsMenuItem
        '
        Me.HelpContentsMenuItem.Image = CType(resources.GetObject("HelpContentsMenuItem.Image"), System.Drawing.Image)
        Me.HelpContentsMenuItem.Name = "HelpContentsMenuItem"
        Me.HelpContentsMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.HelpContentsMenuItem.Text = "&Contents"
        '
        'HelpIndexMenuItem
        '
        Me.HelpIndexMenuItem.Image = CType(resources.GetObject("HelpIndexMenuItem.Image"), System.Drawing.Image)
        Me.HelpIndexMenuItem.Name = "HelpIndexMenuItem"
        Me.HelpIndexMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.HelpIndexMenuItem.Text = "&Index"
        '
        'HelpSearchMenuItem
        '
        Me.HelpSearchMenuItem.Image = Global.Licensing.CommonIcons.magnifying_glass
        Me.HelpSearchMenuItem.Name = "HelpSearchMenuItem"
        Me.HelpSearchMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.HelpSearchMenuItem.Text = "&Search"
        '
        'toolStripSeparator13
        '
        Me.toolStripSeparator13.Name = "toolStripSeparator13"
        Me.toolStripSeparator13.Size = New System.Drawing.Size(118, 6)
        '
        'HelpAboutMenuItem
        '
        Me.HelpAboutMenuItem.Image = CType(resources.GetObject("HelpAboutMenuItem.Image"), System.Drawing.Image)
        Me.HelpAboutMenuItem.Name = "HelpAboutMenuItem"
        Me.HelpAboutMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.HelpAboutMenuItem.Text = "&About..."
        '
        'BrowseDialog1
        '
        Me.BrowseDialog1.AdvancedOptions = False
        Me.BrowseDialog1.AllowHideResults = False
        Me.BrowseDialog1.AllowSearchFieldsButton = False
        BrowseColumnItem1.ColumnHeaderText = "StartDateStringLong"
        BrowseColumnItem1.ColumnHeaderWidth = 80
        BrowseColumnItem1.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        BrowseColumnItem1.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem1.FormatString = "d-MMM-yyyy"
        BrowseColumnItem1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DiscoverData
        BrowseColumnItem1.RegExPattern = ""
        BrowseColumnItem1.RegExReplacementValue = ""
        BrowseColumnItem2.ColumnHeaderText = "Trader"
        BrowseColumnItem2.ColumnHeaderWidth = 100
        BrowseColumnItem2.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem2.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem2.FormatString = Nothing
        BrowseColumnItem2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DiscoverData
        BrowseColumnItem2.RegExPattern = ""
        BrowseColumnItem2.RegExReplacementValue = ""
        BrowseColumnItem3.ColumnHeaderText = "StoreTraderName"
        BrowseColumnItem3.ColumnHeaderWidth = 120
        BrowseColumnItem3.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem3.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem3.FormatString = "StoreTraderName"
        BrowseColumnItem3.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DiscoverData
        BrowseColumnItem3.RegExPattern = ""
        BrowseColumnItem3.RegExReplacementValue = ""
        BrowseColumnItem4.ColumnHeaderText = "Description"
        BrowseColumnItem4.ColumnHeaderWidth = 150
        BrowseColumnItem4.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem4.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem4.FormatString = "Description"
        BrowseColumnItem4.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DiscoverData
        BrowseColumnItem4.RegExPattern = ""
        BrowseColumnItem4.RegExReplacementValue = ""
        BrowseColumnItem5.ColumnHeaderText = "PeriodYear"
        BrowseColumnItem5.ColumnHeaderWidth = 80
        BrowseColumnItem5.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        BrowseColumnItem5.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem5.FormatString = "PeriodYear"
        BrowseColumnItem5.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DiscoverData
        BrowseColumnItem5.RegExPattern = ""
        BrowseColumnItem5.RegExReplacementValue = ""
        BrowseColumnItem6.ColumnHeaderText = "Total"
        BrowseColumnItem6.ColumnHeaderWidth = 60
        BrowseColumnItem6.ColumnTextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        BrowseColumnItem6.DefaultSort = System.Windows.Forms.SortOrder.None
        BrowseColumnItem6.FormatString = "Total"
        BrowseColumnItem6.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DiscoverData
        BrowseColumnItem6.RegExPattern = ""
        BrowseColumnItem6.RegExReplacementValue = ""
        BrowseResultsPopulationSettings1.BrowseColumns.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BrowseColumnItem() {BrowseColumnItem1, BrowseColumnItem2, BrowseColumnItem3, BrowseColumnItem4, BrowseColumnItem5, BrowseColumnItem6})
        BrowseResultsPopulationSettings1.DisplayFieldNames.AddRange(New String() {"StartDateStringLong", "VoucherNumber", "StoreTraderName", "Description", "PeriodYear", "Total"})
        Me.BrowseDialog1.BrowseResultsLayout = BrowseResultsPopulationSettings1
        Me.BrowseDialog1.BusinessObjectToPopulate = Me.TransactionSearchBO1
        Me.BrowseDialog1.BusinessObjectType = "FenlaBex.Business.TransactionSearchBO, FenlaBex.Business"
        BrowseDialogLayoutSettings1.AllowFormResize = True
        BrowseDialogLayoutSettings1.BottomPanelContents = MicroFour.StrataFrame.UI.BrowseDialogLayoutType.Button
        BrowseDialogLayoutSettings1.FormSize = New System.Drawing.Size(649, 603)
        BrowseDialogLayoutSettings1.LeftSplitterDistance = 307
        BrowseDialogLayoutSettings1.ShowBottomPanel = True
        BrowseDialogLayoutSettings1.ShowSidePanel = False
        BrowseDialogLayoutSettings1.SidePanelContents = MicroFour.StrataFrame.UI.BrowseDialogLayoutType.BrowseResults
        BrowseDialogLayoutSettings1.SideSplitterDistance = 450
        BrowseDialogLayoutSettings1.TopPanelContents = MicroFour.StrataFrame.UI.BrowseDialogLayoutType.SearchFields
        Me.BrowseDialog1.FormLayout = BrowseDialogLayoutSettings1
        Me.BrowseDialog1.HeaderTitle = "Search..."
        Me.BrowseDialog1.OrderBy = "PeriodYear, PeriodQuarter, PeriodMonth, VoucherNumber"
        Me.BrowseDialog1.ResultsStatusText = "Matching Records: {0}"
        Me.BrowseDialog1.ReturnSelectedRecordOnly = True
        SearchFieldItem1.AllowAdvanced = True
        SearchFieldItem1.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsEqualTo
        SearchFieldItem1.EnumType = "TransactionSearchBO.PeriodYearList, FenlaBex.Business"
        SearchFieldItem1.FieldLabelText = "Year"
        SearchFieldItem1.FieldMask = ""
        SearchFieldItem1.FieldName = "PeriodYear"
        SearchFieldItem1.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem1.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem1.InitiallyEnabled = True
        SearchFieldItem1.InitialValue = ""
        SearchFieldItem1.Key = "PeriodYear"
        SearchFieldItem1.OverrideFieldType = False
        SearchFieldItem1.PopulationDataSourceSettings = Nothing
        SearchFieldItem1.SecurityKey = ""
        SearchFieldItem1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem1.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default
        SearchFieldItem1.TopMostText = "*** All Years ***"
        SearchFieldItem1.TopMostValue = "*"
        SearchFieldItem1.Visible = True
        SearchFieldItem2.AllowAdvanced = True
        SearchFieldItem2.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsGreaterThanOrEqualTo
        SearchFieldItem2.EnumType = ""
        SearchFieldItem2.FieldLabelText = "Date From"
        SearchFieldItem2.FieldMask = ""
        SearchFieldItem2.FieldName = "StartDateStringLong"
        SearchFieldItem2.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem2.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem2.InitiallyEnabled = True
        SearchFieldItem2.InitialValue = ""
        SearchFieldItem2.Key = "DateFrom"
        SearchFieldItem2.OverrideFieldType = False
        SearchFieldItem2.PopulationDataSourceSettings = Nothing
        SearchFieldItem2.SecurityKey = ""
        SearchFieldItem2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem2.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default
        SearchFieldItem2.TopMostText = "*** All Years ***"
        SearchFieldItem2.TopMostValue = "*"
        SearchFieldItem2.Visible = True
        SearchFieldItem3.AllowAdvanced = True
        SearchFieldItem3.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsLessThanOrEqualTo
        SearchFieldItem3.EnumType = ""
        SearchFieldItem3.FieldLabelText = "Date To"
        SearchFieldItem3.FieldMask = ""
        SearchFieldItem3.FieldName = "StartDateStringLong"
        SearchFieldItem3.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem3.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem3.InitiallyEnabled = True
        SearchFieldItem3.InitialValue = ""
        SearchFieldItem3.Key = "DateTo"
        SearchFieldItem3.OverrideFieldType = False
        SearchFieldItem3.PopulationDataSourceSettings = Nothing
        SearchFieldItem3.SecurityKey = ""
        SearchFieldItem3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem3.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default
        SearchFieldItem3.TopMostText = "*** All Years ***"
        SearchFieldItem3.TopMostValue = "*"
        SearchFieldItem3.Visible = True
        SearchFieldItem4.AllowAdvanced = False
        SearchFieldItem4.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsEqualTo
        SearchFieldItem4.EnumType = ""
        SearchFieldItem4.FieldLabelText = "Trader"
        SearchFieldItem4.FieldMask = ""
        SearchFieldItem4.FieldName = "StoreTraderKey"
        SearchFieldItem4.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem4.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem4.InitiallyEnabled = True
        SearchFieldItem4.InitialValue = ""
        SearchFieldItem4.Key = "StoreTraderKey"
        SearchFieldItem4.OverrideFieldType = False
        ListPopulationSettings1.BusinessObjectType = "FenlaBex.Business.StoreTraderBO, FenlaBex.Business"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"Description"})
        ListPopulationSettings1.DropDownFormatString = ""
        ListPopulationSettings1.FormatString = Nothing
        ListPopulationSettings1.MethodToExecute = "GetAllData"
        ListPopulationSettings1.ValueMember = "StoreTraderKey"
        SearchFieldItem4.PopulationDataSourceSettings = ListPopulationSettings1
        SearchFieldItem4.SecurityKey = ""
        SearchFieldItem4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem4.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default
        SearchFieldItem4.TopMostText = ""
        SearchFieldItem4.TopMostValue = "*"
        SearchFieldItem4.Visible = True
        SearchFieldItem5.AllowAdvanced = True
        SearchFieldItem5.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsEqualTo
        SearchFieldItem5.EnumType = ""
        SearchFieldItem5.FieldLabelText = "Description"
        SearchFieldItem5.FieldMask = ""
        SearchFieldItem5.FieldName = "Description"
        SearchFieldItem5.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem5.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem5.InitiallyEnabled = True
        SearchFieldItem5.InitialValue = ""
        SearchFieldItem5.Key = "Description"
        SearchFieldItem5.OverrideFieldType = False
        ListPopulationSettings2.BusinessObjectType = "FenlaBex.Business.TransactionBO, FenlaBex.Business"
        ListPopulationSettings2.DisplayFieldNames.AddRange(New String() {"Description"})
        ListPopulationSettings2.DropDownFormatString = ""
        ListPopulationSettings2.FormatString = Nothing
        ListPopulationSettings2.MethodToExecute = "GetData_BrowseDescriptionList"
        ListPopulationSettings2.ValueMember = "Description"
        SearchFieldItem5.PopulationDataSourceSettings = ListPopulationSettings2
        SearchFieldItem5.SecurityKey = ""
        SearchFieldItem5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem5.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default
        SearchFieldItem5.TopMostText = "** All Descriptions **"
        SearchFieldItem5.TopMostValue = "*"
        SearchFieldItem5.Visible = True
        SearchFieldItem6.AllowAdvanced = True
        SearchFieldItem6.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.EndsWith
        SearchFieldItem6.EnumType = ""
        SearchFieldItem6.FieldLabelText = "PeriodYear"
        SearchFieldItem6.FieldMask = ""
        SearchFieldItem6.FieldName = "PeriodYear"
        SearchFieldItem6.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem6.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem6.InitiallyEnabled = True
        SearchFieldItem6.InitialValue = ""
        SearchFieldItem6.Key = "Total"
        SearchFieldItem6.OverrideFieldType = False
        SearchFieldItem6.PopulationDataSourceSettings = Nothing
        SearchFieldItem6.SecurityKey = ""
        SearchFieldItem6.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem6.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default
        SearchFieldItem6.TopMostText = "*** All Years ***"
        SearchFieldItem6.TopMostValue = "*"
        SearchFieldItem6.Visible = True
        SearchFieldItem7.AllowAdvanced = True
        SearchFieldItem7.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.EndsWith
        SearchFieldItem7.EnumType = ""
        SearchFieldItem7.FieldLabelText = "Description"
        SearchFieldItem7.FieldMask = ""
        SearchFieldItem7.FieldName = "Description"
        SearchFieldItem7.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem7.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem7.InitiallyEnabled = True
        SearchFieldItem7.InitialValue = ""
        SearchFieldItem7.Key = "Description"
        SearchFieldItem7.OverrideFieldType = False
        SearchFieldItem7.PopulationDataSourceSettings = Nothing
        SearchFieldItem7.SecurityKey = ""
        SearchFieldItem7.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem7.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default
        SearchFieldItem7.TopMostText = "*** All Years ***"
        SearchFieldItem7.TopMostValue = "*"
        SearchFieldItem7.Visible = True
        SearchFieldItem8.AllowAdvanced = True
        SearchFieldItem8.DefaultSearchStyle = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.OneOf
        SearchFieldItem8.EnumType = ""
        SearchFieldItem8.FieldLabelText = "Account"
        SearchFieldItem8.FieldMask = ""
        SearchFieldItem8.FieldName = "Total"
        SearchFieldItem8.FieldType = System.Data.DbType.AnsiString
        SearchFieldItem8.IgnoreInitialValueIfNotVisible = True
        SearchFieldItem8.InitiallyEnabled = True
        SearchFieldItem8.InitialValue = ""
        SearchFieldItem8.Key = "Total"
        SearchFieldItem8.OverrideFieldType = False
        SearchFieldItem8.PopulationDataSourceSettings = Nothing
        SearchFieldItem8.SecurityKey = ""
        SearchFieldItem8.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        SearchFieldItem8.TimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default
        SearchFieldItem8.TopMostText = "*** All Years ***"
        SearchFieldItem8.TopMostValue = "*"
        SearchFieldItem8.Visible = True
        Me.BrowseDialog1.SearchFields.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.SearchFieldItem() {SearchFieldItem1, SearchFieldItem2, SearchFieldItem3, SearchFieldItem4, SearchFieldItem5, SearchFieldItem6, SearchFieldItem7, SearchFieldItem8})
        '
        'TransactionSearchBO1
        '
        Me.TransactionSearchBO1.ParentContainer = Me
        Me.TransactionSearchBO1.SynchronizingObject = Me
        '
        'MainForm
        '
        Me.AutoDeleteMessage = "This record will be deleted. Are you sure you want to delete this record?"
        Me.AutoDeleteTitle = "Delete GST Record"
        Me.AutoSaveChangesMessage = "The information for GST Record has changed. Do you want to save it?"
        Me.AutoSaveChangesTitle = "Save GST Record"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowBrokenRulesAlert = False
        Me.AutoShowDeleteConfirmation = False
        Me.AutoShowSaveChangesMessage = False
        Me.AutoShowSavingErrors = False
        Me.BrokenRulesAlertText = "Please correct the following before continuing."
        Me.BrokenRulesAlertTextAdditionalRows = "{0} other issue(s) would be exposed after correcting the above error(s). You can c" & _
            "ontinue to save with these issues if necessary."
        Me.BrokenRulesAlertTitle = "Broken Rules"
        Me.ClientSize = New System.Drawing.Size(835, 506)
        Me.Controls.Add(Me.ThemedPanelBackgroupd)
        Me.Controls.Add(Me.MenuStripMain)
        Me.ErrorProviderBlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProviderIconAlignment = System.Windows.Forms.ErrorIconAlignment.MiddleRight
        Me.ErrorProviderRequiredFieldDescKey = "[=FieldName=] is a required field."
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.HelpProviderMain.SetHelpKeyword(Me, "")
        Me.HelpProviderMain.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IncludeInFormSaveType = MicroFour.StrataFrame.Business.IncludeInFormTypeOptions.IncludeInFormSave
        Me.MainMenuStrip = Me.MenuStripMain
        Me.MinimumSize = New System.Drawing.Size(843, 533)
        Me.Name = "MainForm"
        Me.PrimaryBusinessObject = Me.SelectionBO
        Me.RememberFormMaximizedState = False
        Me.HelpProviderMain.SetShowHelp(Me, True)
        Me.ShowInTaskbar = True
        Me.Text = "FenlaBex"
        Me.ThemedPanelBackgroupd.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.uxTabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxTabMain.ResumeLayout(False)
        Me.uxTabPagePeriod.ResumeLayout(False)
        Me.ThemedPanelPeriodSelection.ResumeLayout(False)
        CType(Me.uxSelectionThemedGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxSelectionThemedGroupBox.ResumeLayout(False)
        Me.uxSelectionThemedGroupBox.PerformLayout()
        Me.uxPeriodSelectionGroup.ResumeLayout(False)
        Me.uxTabPageExpense.ResumeLayout(False)
        Me.ExpensesLayoutTable.ResumeLayout(False)
        Me.ExpenseFilterThemedPanel.ResumeLayout(False)
        Me.ExpenseFilterThemedPanel.PerformLayout()
        CType(Me.uxGridExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxTabPageIncome.ResumeLayout(False)
        Me.IncomeLayoutTable.ResumeLayout(False)
        CType(Me.uxGridIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IncomeFilterThemedPanel.ResumeLayout(False)
        Me.IncomeFilterThemedPanel.PerformLayout()
        Me.uxTabPageReport.ResumeLayout(False)
        Me.ThemedPanelReports.ResumeLayout(False)
        Me.ThemedPanelReports.PerformLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
