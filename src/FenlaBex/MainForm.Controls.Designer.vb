Namespace FenlaBex
Partial Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents DefaultApplicationTheme1 As MicroFour.StrataFrame.UI.Windows.Forms.DefaultApplicationTheme
    Friend WithEvents ExpenseBindingSource As MicroFour.StrataFrame.Business.BusinessBindingSource
    Friend WithEvents AccountBO As Business.AccountBO
    Friend WithEvents AccountCodeBindingSource As MicroFour.StrataFrame.Business.BusinessBindingSource
    Friend WithEvents SelectionBO As Business.SelectionBO
    Friend WithEvents PeriodBO As Business.PeriodBO
    Friend WithEvents TaxYearBO As Business.TaxYearBO
    Friend WithEvents IncomeBO As Business.TransactionBO
    Friend WithEvents IncomeBindingSource As MicroFour.StrataFrame.Business.BusinessBindingSource
	Friend WithEvents ThemedPanelBackgroupd As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
	Friend WithEvents uxTabMain As Janus.Windows.UI.Tab.UITab
	Friend WithEvents uxTabPagePeriod As Janus.Windows.UI.Tab.UITabPage
	Friend WithEvents ThemedPanelPeriodSelection As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
	Friend WithEvents uxSelectionThemedGroupBox As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
	Friend WithEvents uxCurrentTaxYear As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents uxPeriodSelectionGroup As MicroFour.StrataFrame.UI.Windows.Forms.RadioButtonGroup
	Friend WithEvents uxPeriodMonthChoice As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
	Friend WithEvents uxPeriodQuarterChoice As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
    Friend WithEvents uxPeriodYearChoice As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
	Friend WithEvents uxPeriodYearDisplay As MicroFour.StrataFrame.UI.Windows.Forms.Label
	Friend WithEvents uxPeriodQuarterYear As MicroFour.StrataFrame.UI.Windows.Forms.Label
	Friend WithEvents uxPeriodMonth As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
	Friend WithEvents uxPeriodMonthYear As MicroFour.StrataFrame.UI.Windows.Forms.Label
	Friend WithEvents uxPeriodQuarter As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents uxTabPageExpense As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents uxGridExpenses As Janus.Windows.GridEX.GridEX
    Friend WithEvents uxTabPageIncome As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents uxGridIncome As Janus.Windows.GridEX.GridEX
    Friend WithEvents uxTabPageReport As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents ThemedPanelReports As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
	Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
	Friend WithEvents uxMenuHelp As MicroFour.StrataFrame.UI.Windows.Forms.Label
End Class
End Namespace
