Imports System.ComponentModel
Imports FenlaBex.Base
Imports FenlaBex.Business
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports Xunit

Namespace FenlaBex.Tests

    ''' <summary>
    ''' The business objects through the screens that use them: period selection, expenses, split
    ''' transactions, the GST calculation sheet and lodged periods. Each test works on a data file
    ''' of its own, written from the program's blank template.
    ''' </summary>
    Public Class BusinessTests
        Implements IDisposable

        ''' <summary>
        ''' xUnit builds a new instance of the class for every test, so each test gets its own
        ''' session, which Dispose ends once the test is over.
        ''' </summary>
        Private ReadOnly _session As New ProgramSession()

        Public Sub Dispose() Implements IDisposable.Dispose
            _session.Dispose()
        End Sub

#Region " Helpers "
        ''' <summary>
        ''' Saves a transaction. The selected period (July 2026 in a new data file) is widened to the
        ''' tax year for the save, as the rules keep a transaction in the selected period.
        ''' </summary>
        Private Shared Function AddTransaction(ByVal recordType As String, ByVal day As Date, ByVal accountCode As String, ByVal taxType As String, _
                                               ByVal total As Decimal, Optional ByVal capital As Boolean = False, Optional ByVal parentID As Integer? = Nothing) As Integer
            ' The current PeriodEnd is read as Object so that whatever the file holds can be
            ' written back unchanged after the save.
            Dim periodEnd As Object = Data("SELECT PeriodEnd FROM Selection")
            ' The rules refuse a date outside the selected period. For example, a transaction on
            ' 10 Aug 2026 fails while the period ends on 31 Jul 2026, but passes once the end is
            ' 30 Jun 2027.
            Data("UPDATE Selection SET PeriodEnd = ?", #6/30/2027#)
            Using bo As New TransactionBO
                bo.Add()
                bo.RecordType = recordType
                bo.TransactionDate = day
                bo.AccountCode = accountCode
                bo.TaxType = taxType
                bo.Total = total
                bo.Capital = capital
                ' Nothing makes a top-level row. An ID from an earlier call makes the row an item
                ' under that transaction, and the tests nest items this way.
                bo.ParentTransactionID = parentID
                ' A failed save throws here, so the test stops before the period is restored.
                Assert.Equal(SaveUndoResult.Success, bo.Save())
                ' The original end is put back before returning, so a form opened afterwards
                ' starts from the period of a new file and not from the widened one.
                Data("UPDATE Selection SET PeriodEnd = ?", periodEnd)
                ' The ID is read after the save, and callers pass it on as a parent ID or navigate
                ' to it.
                Return bo.TransactionID
            End Using
        End Function

        ''' <summary>
        ''' Each value fills the next ? placeholder in the SQL, in order. The test calls use the
        ''' Object that comes back as the single value of a SELECT.
        ''' </summary>
        Private Shared Function Data(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Return ProgramSession.Execute(AppSettings.DataMdbFilePath, sql, values)
        End Function

        Private Shared Function CountTransactions(ByVal where As String) As Integer
            ' The condition is pasted into the SQL as it stands, so "1 = 1" counts every row.
            Return CInt(Data("SELECT COUNT(*) FROM Transactions WHERE " & where))
        End Function

        Private Shared Sub SelectTab(ByVal main As MainForm, ByVal pageName As String)
            ' The tab page is found by its field name. DoEvents lets the tab change be handled
            ' before the test goes on.
            main.uxTabMain.SelectedTab = ProgramSession.Member(Of Janus.Windows.UI.Tab.UITabPage)(main, pageName)
            Application.DoEvents()
        End Sub

        Private Function OpenExpenseDialog(ByVal main As MainForm) As TransactionEditExpenseStd
            ' The expense tab is chosen before the dialog opens, as it is when a user adds an
            ' expense from that page.
            SelectTab(main, "uxTabPageExpense")
            Return _session.Open(New TransactionEditExpenseStd(BusinessEditingState.Adding, TransactionBO.FenlaBexTransactionTypes.Expense, main))
        End Function

        ''' <summary>Picks the item of that value from the open list, as a click on it does.</summary>
        Private Shared Sub Pick(ByVal list As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox, ByVal value As Object)
            list.DroppedDown = True
            ' Setting SelectedValue in code does not raise SelectionChangeCommitted in WinForms,
            ' so the handler for a user's choice is invoked directly below.
            list.SelectedValue = value
            ProgramSession.Invoke(list, "OnSelectionChangeCommitted", EventArgs.Empty)
            list.DroppedDown = False
        End Sub
#End Region

        <Fact>
        Public Sub PeriodSelectionFollowsTheChoicesIsSavedAndTheListsFollowIt()
            ' Only the 10 July expense lies in the July 2026 period of a new file. August holds
            ' the other expense and the one income.
            AddTransaction("E", #7/10/2026#, "5000", "GST", 110D)
            AddTransaction("E", #8/10/2026#, "5100", "GST", 220D)
            AddTransaction("I", #8/20/2026#, "4000", "GST", 330D)

            ' The form fills its expense and income lists from the saved selection when it opens.
            Dim main As MainForm = _session.Open(New MainForm())
            Dim expenses As TransactionBO = main.ExpenseBO
            Dim selection As SelectionBO = main.SelectionBO
            Assert.Equal(#7/1/2026#, selection.PeriodStart.Value)
            Assert.Equal(1, expenses.Count)
            Assert.Equal(110D, expenses.Total)
            Assert.Equal(0, main.IncomeBO.Count)

            ' Another month picked from the list: the selection is saved and both lists filled again.
            Pick(main.uxPeriodMonth, "August")
            ' Not dirty after the pick, so the choice was saved at once and not left for a later
            ' Save.
            Assert.False(selection.IsDirty)
            Assert.Equal("August", Data("SELECT PeriodMonthString FROM Selection"))
            Assert.Equal(#8/31/2026#, selection.PeriodEnd.Value)
            Assert.Equal(1, expenses.Count)
            Assert.Equal(220D, expenses.Total)
            Assert.Equal(1, main.IncomeBO.Count)

            ' From September to the quarter that ends with it: the quarter is saved all the same.
            Pick(main.uxPeriodMonth, "September")
            ' The quarter July to September holds both expenses.
            main.uxPeriodQuarterChoice.PerformClick()
            ' Choosing quarters shows the quarter list and stores the flag as 1 in the file.
            Assert.True(main.uxPeriodQuarter.Visible)
            Assert.Equal(1L, Convert.ToInt64(Data("SELECT ShowAdjustedPeriodFlag FROM Selection")))
            Assert.Equal("Jul - Sep", selection.PeriodQuarterString)
            ' The 10 July and 10 August expenses both fall in Jul - Sep, so the count is 2.
            Assert.Equal(2, expenses.Count)

            ' The date filter starts the lists later in the period.
            selection.StartDateFullMonth = #8/1/2026#
            ' A From date of 1 August drops the 10 July expense, so one is left, while PeriodEnd
            ' stays at the end of the quarter.
            Assert.Equal(SaveUndoResult.Success, selection.Save())
            Assert.Equal(1, expenses.Count)
            Assert.Equal(1L, Convert.ToInt64(Data("SELECT ShowAdjustedPeriodFlag FROM Selection")))
            Assert.Equal(#9/30/2026#, CDate(Data("SELECT PeriodEnd FROM Selection")))
            ' The To box ends the lists earlier and leaves the From date alone.
            ProgramSession.Member(Of Control)(main, "uxFilterToExpense").Text = "15-Aug-2026"
            ' ValidateChildren runs the To box's validation. 15 August keeps the 10 August expense
            ' but drops the 20 August income, so income goes to 0.
            main.ValidateChildren()
            Assert.Equal(#8/1/2026#, CDate(Data("SELECT StartDateFullMonth FROM Selection")))
            Assert.Equal(1, expenses.Count)
            Assert.Equal(0, main.IncomeBO.Count)

            ' The entry for a new tax year changes nothing until a year is typed; a year too far off
            ' is refused, a new one is added to the list and chosen.
            Dim years As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox = main.uxCurrentTaxYear
            ' 1990 is typed first and is expected to be refused, then 2028 is expected to be
            ' accepted.
            For Each typed As String In New String() {"1990", "2028"}
                ' Choosing the entry with value "0" on its own must leave the selected year at
                ' 2027.
                Pick(years, "0")
                Assert.Equal("2027", selection.TaxYearDisplayWithStarString)
                years.Text = typed
                Dim check As New CancelEventArgs
                ProgramSession.Invoke(years, "OnValidating", check)
                ' In WinForms, Validated follows only a Validating that was not cancelled, and
                ' this keeps that order.
                If Not check.Cancel Then ProgramSession.Invoke(years, "OnValidated", EventArgs.Empty)
                Assert.Equal(typed = "1990", check.Cancel)
            Next
            ' The accepted year becomes a new row of the TaxYear table and the saved selection.
            Assert.Equal(2028L, Convert.ToInt64(Data("SELECT MAX(TaxYear) FROM TaxYear")))
            Assert.Equal("2028", Data("SELECT TaxYearDisplayWithStarString FROM Selection"))
            Assert.Equal(#7/1/2027#, selection.PeriodStart.Value)
            ' The period moves to the first month of the new year, July 2027, where none of the
            ' 2026 expenses fall.
            Assert.Equal(0, expenses.Count)
        End Sub

        <Fact>
        Public Sub ExpenseRulesRefuseADateOutsideThePeriodAndNoAccount()
            Using bo As New TransactionBO
                bo.Add()
                bo.RecordType = BusinessSettings.RecordCodeExpense
                bo.TaxType = "FRE"
                ' 1 September is outside the July 2026 period of a new file, because this test
                ' does not widen the period as AddTransaction does.
                bo.TransactionDate = #9/1/2026#
                Assert.False(bo.CheckRulesOnRow())
                Assert.Contains("outside the selected period", bo.BrokenRules.GetMessages("TransactionDate"))
                ' No account code was set, so the AccountCode rule also has a message.
                Assert.NotEqual("", bo.BrokenRules.GetMessages("AccountCode"))
                Assert.Equal(SaveUndoResult.FailedBrokenRules, bo.Save())
                ' 31 July, the last day of the period, passes the date rule, and an account code
                ' clears the other rule.
                bo.TransactionDate = #7/31/2026#
                bo.AccountCode = "5300"
                Assert.True(bo.CheckRulesOnRow())
            End Using
        End Sub

        <Fact>
        Public Sub SplitExpenseIsDeletedWithItsItems()
            ' The split transaction is a July expense on the split account code. The next two rows
            ' nest under it in two levels, and the 55 expense stands alone.
            Dim parentID As Integer = AddTransaction("E", #7/5/2026#, BusinessSettings.SplitTransactionCode, "GST", 330D)
            Dim firstItem As Integer = AddTransaction("E", #7/5/2026#, "5000", "GST", 110D, parentID:=parentID)
            AddTransaction("E", #7/5/2026#, "5100", "GST", 220D, parentID:=firstItem)
            AddTransaction("E", #7/6/2026#, "5000", "GST", 55D)

            Dim main As MainForm = _session.Open(New MainForm())
            SelectTab(main, "uxTabPageExpense")
            Dim expenses As TransactionBO = main.ExpenseBO
            ' All four July expenses show, items included.
            Assert.Equal(4, expenses.Count)

            ' A split item alone is not deleted.
            Assert.True(expenses.NavigateToPrimaryKey(firstItem))
            Assert.True(expenses.IsSplitItem)
            main.DeleteCurrentTransaction()
            ' Deleting the lone item leaves all four rows in the file.
            Assert.Equal(4, CountTransactions("1 = 1"))

            ' The split transaction goes with its items (and theirs).
            Assert.True(expenses.NavigateToPrimaryKey(parentID))
            Assert.True(expenses.IsSplit)
            Assert.True(expenses.HasChildren)
            main.DeleteCurrentTransaction()
            ' The parent, its item and that item's own item all go, leaving only the 55 expense.
            Assert.Equal(1, CountTransactions("1 = 1"))
            Assert.Equal(1, expenses.Count)
            ' The list is filled again after the delete, so only the lone expense is counted.
            Assert.Equal(55D, expenses.Total)
        End Sub

        <Fact>
        Public Sub CalculationSheetWorksOutTheGstFields()
            ' Sales: taxable 1100, export 500, GST-free 200, input-taxed 300.
            AddTransaction("I", #7/1/2026#, "4000", "GST", 1100D)
            ' Income for G1 totals 1100 + 500 + 200 + 300 = 2100.
            AddTransaction("I", #7/2/2026#, "4000", "EXP", 500D)
            AddTransaction("I", #7/3/2026#, "4100", "FRE", 200D)
            AddTransaction("I", #7/4/2026#, "4100", "INP", 300D)
            ' Purchases: capital 2200, other 1100, GST-free 100, for input-taxed sales 50; a split
            ' transaction counts through its items; August is another period.
            AddTransaction("E", #7/5/2026#, "6000", "GST", 2200D, capital:=True)
            ' The 1100 parent is not counted itself. Otherwise G11 would be 2350 and not 600 + 500
            ' + 100 + 50 = 1250.
            Dim parentID As Integer = AddTransaction("E", #7/6/2026#, BusinessSettings.SplitTransactionCode, "GST", 1100D)
            AddTransaction("E", #7/6/2026#, "5000", "GST", 600D, parentID:=parentID)
            AddTransaction("E", #7/6/2026#, "5100", "GST", 500D, parentID:=parentID)
            AddTransaction("E", #7/7/2026#, "5300", "FRE", 100D)
            AddTransaction("E", #7/8/2026#, "5000", "INP", 50D)
            ' The 999 expense lies outside July and appears in no expected figure.
            AddTransaction("E", #8/8/2026#, "5000", "GST", 999D)

            Dim sheet As GstCalculationSheet = _session.Open(New GstCalculationSheet())
            Dim statement As ActivityStatementBO = ProgramSession.Member(Of ActivityStatementBO)(sheet, "ActivityStatementBO1")
            ' One statement row for July exists before Refresh works out the figures.
            Assert.Equal(1, statement.Count)
            ProgramSession.Member(Of CalculationSheetButtons)(sheet, "CalculationSheetButtons1").uxButtonRefresh.PerformClick()

            ' Index 0 is unused so that expected(i) lines up with Gi. The sums in the array are G5
            ' = 500 + 200 + 300, G6 = 2100 - 1000, G9 = 1100 / 11, G12 = 2200 + 1250, G16 = 50 +
            ' 100, G17 = 3450 - 150 and G20 = 3300 / 11.
            Dim expected As Decimal() = {0D, 2100D, 500D, 200D, 300D, 1000D, 1100D, 0D, 1100D, 100D, _
                                         2200D, 1250D, 3450D, 50D, 100D, 0D, 150D, 3300D, 0D, 3300D, 300D}
            For i As Integer = 1 To 20
                Assert.Equal(expected(i), CDec(statement.Item("G" & i)))
            Next
            ' 1A equals G9 and 1B equals G20, so the amount is 100 - 300 = -200, a refund.
            Assert.Equal(100D, statement.Field1A)
            Assert.Equal(300D, statement.Field1B)
            Assert.Equal(-200D, statement.PaymentOrRefundAmount)

            ' The typed adjustments carry through.
            statement.G7 = 110D
            statement.G15 = 330D
            statement.G18 = -220D
            ' G8 = 1100 + 110 and G9 = 1210 / 11 = 110. G16 = 150 + 330 = 480, G17 = 3450 - 480 =
            ' 2970, G19 = 2970 - 220 = 2750 and G20 = 2750 / 11 = 250.
            Assert.Equal(1210D, statement.G8)
            Assert.Equal(110D, statement.G9)
            Assert.Equal(480D, statement.G16)
            Assert.Equal(2970D, statement.G17)
            Assert.Equal(2750D, statement.G19)
            Assert.Equal(250D, statement.G20)
            Assert.Equal(110D, statement.Field1A)
            Assert.Equal(250D, statement.Field1B)
            ' 110 - 250 gives -140.
            Assert.Equal(-140D, statement.PaymentOrRefundAmount)

            ' OK saves the sheet. A fresh object filled for July then finds one row holding the
            ' adjusted G20, not a second row.
            ProgramSession.Member(Of CalculationSheetButtons)(sheet, "CalculationSheetButtons1").uxButtonOk.PerformClick()
            Using saved As New ActivityStatementBO
                saved.FillForCurrentPeriod()
                Assert.Equal(1, saved.Count)
                Assert.Equal(250D, saved.G20)
                Assert.Equal(#7/1/2026#, saved.PeriodStart.Value)
            End Using
        End Sub

        <Fact>
        Public Sub DateInALodgedPeriodIsRefusedUnlessConfirmed()
            Using statement As New ActivityStatementBO
                statement.FillForCurrentPeriod()
                statement.Add()
                statement.PeriodStart = #7/1/2026#
                statement.PeriodEnd = #7/31/2026#
                statement.Lodged = True
                ' July 2026 is saved as a lodged period before the form opens.
                Assert.Equal(SaveUndoResult.Success, statement.Save())
            End Using

            Dim main As MainForm = _session.Open(New MainForm())
            Dim dialog As TransactionEditExpenseStd = OpenExpenseDialog(main)
            Dim bo As TransactionBO = ProgramSession.Member(Of TransactionBO)(dialog, "TransactionBO1")
            bo.TransactionDate = #7/20/2026#
            bo.AccountCode = "5000"
            ' 44 including tax on a GST expense is saved with a tax of 44 / 11 = 4, as checked
            ' below.
            bo.InclTaxAmt = 44D

            ' Declined: nothing is saved and the dialog stays open.
            _session.Answers(GTS.Library.BusinessMessages.BUS_MSG_3237) = MessageFunctionType.Cancel
            ProgramSession.Member(Of Button)(dialog, "uxSaveButton").PerformClick()
            Assert.True(ProgramSession.Shown(GTS.Library.BusinessMessages.BUS_MSG_3237))
            Assert.Equal(0, CountTransactions("1 = 1"))
            ' The edit stays dirty, so the user's entries remain in the dialog.
            Assert.True(bo.IsDirty)

            ' Confirmed: saved.
            _session.Answers(GTS.Library.BusinessMessages.BUS_MSG_3237) = MessageFunctionType.Info_OKCancel_Yes
            ProgramSession.Member(Of Button)(dialog, "uxSaveButton").PerformClick()
            Assert.Equal(1, CountTransactions("Total = 44 AND Tax = 4"))

            ' The next month is not lodged.
            Using lodged As New ActivityStatementBO
                ' 31 July falls in the lodged statement, and 1 August in no lodged statement.
                lodged.FillLodgedByDate(#7/31/2026#)
                Assert.True(lodged.Lodged)
                lodged.FillLodgedByDate(#8/1/2026#)
                Assert.False(lodged.Lodged)
            End Using
        End Sub

    End Class

End Namespace
