Namespace FenlaBex
Partial Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    Friend WithEvents ReportsThemedLinkMenu As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenu
    Friend WithEvents TabPagePeriod As MicroFour.StrataFrame.UI.Windows.Forms.TabPage
    Friend WithEvents TabPageExpense As MicroFour.StrataFrame.UI.Windows.Forms.TabPage
    Friend WithEvents TabPageIncome As MicroFour.StrataFrame.UI.Windows.Forms.TabPage
    Friend WithEvents TabPageReports As MicroFour.StrataFrame.UI.Windows.Forms.TabPage
    Friend WithEvents ExpenseBO As FenlaBex.Business.TransactionBO
    Friend WithEvents ReportSpacerLabel As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents RadioButton6 As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
    Friend WithEvents ExpensesLayoutTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents IncomeLayoutTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents IncomeFilterThemedPanel As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents TabOrderController1 As MicroFour.StrataFrame.UI.Windows.Forms.TabOrderController
    Friend WithEvents ExpenseFilterThemedPanel As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Private WithEvents uxFilterFromExpense As FenlaBex.TextBoxDateWithNull
    Friend WithEvents uxFilterToLabel As System.Windows.Forms.Label
    Friend WithEvents uxFilterFromLabel As System.Windows.Forms.Label
    Private WithEvents uxFilterToExpense As FenlaBex.TextBoxDateWithNull
    Private WithEvents uxFilterToIncome As FenlaBex.TextBoxDateWithNull
    Private WithEvents uxFilterFromIncome As FenlaBex.TextBoxDateWithNull
    Friend WithEvents uxFilterToLabelIncome As System.Windows.Forms.Label
    Friend WithEvents uxFilterFromLabelIncome As System.Windows.Forms.Label
    Friend WithEvents MenuStripMain As MicroFour.StrataFrame.UI.Windows.Forms.ThemedMenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileOpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodesAccountsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpContentsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpIndexMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpSearchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpAboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileBackupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileRestoreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsReportDesignerMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
